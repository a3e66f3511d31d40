' Builds a two-sided balance sheet in a grid from group and party balances, then lets the user
' export it to Excel or print it. The OK handler reads fixed Group_Mas rows for stock and approval
' figures and writes them as the first block on the right-hand columns. It then walks every Assets
' and Liabilities group, netting opening balances and ledger entries up to the To date, and places
' each result on one side by its sign. The left columns (0–3) and right columns (5–8) share grid
' rows but keep separate row cursors, and a totals row goes under the content. Printing copies the
' grid into Tempfile, which the report viewer then shows.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports System.Object
Imports System.Math

Public Class rptBalanceSheet
    ''' <summary>
    ''' Form-level working values; the OK handler reassigns most of them on each run, but nOS is
    ''' only ever added to.
    ''' </summary>
    Dim nOS, nCS, xNetProfit As Double
    Dim LedSuperHead As String
    Dim I As Integer
    Dim xGrpCode As String
    Dim GoldNrr, SilverNrr As String
    Dim xIncome, xExpense As Double
    Dim xGrpType As String
    Dim xGrpName As String
    Dim xCheckExps As String
    Dim xExpSilver As Double
    Dim xExpGold As Double
    Dim xxBalance As Double

    ''' <summary>
    ''' Reader and command used only for the party loop inside a group, so the outer group reader on
    ''' CurrConn stays open while they run.
    ''' </summary>
    Dim dr1, dr2 As OleDbDataReader
    Dim cmd1, cmd2 As OleDbCommand
    Dim d1, d2, d3, NewDt As String
    Dim xAppGoldAmt As Double
    Dim xAppSilverAmt As Double

    Dim rName As String

    Dim nOSgold As Double
    Dim nOSsilver As Double
    Dim nCSgold As Double
    Dim nCSsilver As Double
    Dim nSaleTransGold As Double
    Dim nSaleValGold As Double
    Dim nPurcTransGoldGST As Double
    Dim nPurcValGoldGST As Double
    Dim nSaleTransSilver As Double
    Dim nSaleValSilver As Double
    Dim nPurcTransSilverGST As Double
    Dim nPurcValSilverGST As Double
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
    Dim xGoldAvSaleRt As Double
    Dim xGoldAvPurcRt As Double
    Dim xSilverAvSaleRt As Double
    Dim xSilverAvPurcRt As Double
    Dim toDebit, toCredit As Double
    Dim xGp, xGl As Double
    Dim x As Integer
    Dim xNp As Double
    Dim xObalGold As Double
    Dim xObalSilver As Double
    Dim xCBalGold As Double
    Dim xCBalSilver As Double
    Dim xLeftSide As Integer
    Dim xRightSide As Integer
    Dim xRow As Integer
    Dim totalLibSide As Double
    Dim totalAssSide As Double
    Dim xAsset, xLibl As Double
    Dim xShowDtl As String
    Dim xApprovalGold As Double
    Dim xApprovalSilver As Double

    ''' <summary>
    ''' Centers the panel when ScreenResOK is True, otherwise lets the form scroll and size itself,
    ''' then sets the date range to run from FinStart to today.
    ''' </summary>
    Private Sub rptBalanceSheet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If ScreenResOK = True Then
            Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = AutoSizeMode.GrowAndShrink
        End If

        ' The custom format only applies because Format is set to Custom first; the pickers show
        ' day/month/year whatever the machine's locale.
        dtpFromDate.Format = DateTimePickerFormat.Custom
        dtpFromDate.Value = FinStart
        dtpFromDate.CustomFormat = "dd/MM/yyyy"

        dtpToDate.Format = DateTimePickerFormat.Custom
        dtpToDate.Value = Date.Now
        dtpToDate.CustomFormat = "dd/MM/yyyy"

    End Sub

    ''' <summary>
    ''' Maximizes the form and centers Panel1 in the primary screen's working area, with the height
    ''' cut by 17 percent first.
    ''' </summary>
    Public Sub Center_Form()
        Dim xWidth, xHeight As Integer
        xWidth = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' Example: a working-area height of 1000 gives xHeight 830, so a 400-high panel gets Top =
        ' (830 - 400) / 2 = 215.
        xHeight = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.17)

        Me.WindowState = FormWindowState.Maximized

        Panel1.Left = (xWidth - Panel1.Width) / 2
        Panel1.Top = (xHeight - Panel1.Height) / 2
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the balance sheet grid for the chosen dates: reads fixed group figures, writes the
    ''' closing stock block, lists each asset or liability group on a side set by its net sign, then
    ''' adds a totals row.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim I, l As Integer
        Dim xPrCode, xPrName As String
        Dim xLibAsAmtD, xLibAsAmtC As Double

        ' Tempfile on TCn is emptied here and again by the print handler, which refills it from
        ' the grid.
        If TCn.State = ConnectionState.Closed Then TCn.Open()
        CurrCmd = New OleDbCommand("Delete from Tempfile", TCn)
        CurrCmd.ExecuteNonQuery()

        ' Builds the date literals put directly into the ledger queries: a quoted MM/dd/yyyy
        ' string for SQL Server, or a DateValue('...') call for the other database type.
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
        ' Adds Pr_OBalDr for the party with code 'OS' and for the parties under it into nOS; nOS
        ' is never reset, so a second run starts from the earlier total.
        strSQL = "Select * From Party_Mas Where Pr_Code='OS' Or Pr_Under='OS'"
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrCmd.ExecuteNonQuery()
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            nOS = nOS + Val(CurrDr("Pr_OBalDr").ToString)
        End While
        CurrDr.Close()


        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Each of these single-row group lookups keeps the values from the last row read; if no
        ' row matches, the field keeps whatever it held before.
        strSQL = "Select * From Group_Mas Where Grp_Code='009' "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrCmd.ExecuteNonQuery()
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            xNetProfit = Val(CurrDr("Pre_Year").ToString)
            xNp = Val(CurrDr("Pre_Year").ToString)
        End While
        CurrDr.Close()


        strSQL = "Select * From Group_Mas Where Grp_Code='009' "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrCmd.ExecuteNonQuery()
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            xNetProfit = Val(CurrDr("Pre_Year").ToString)
            xNp = Val(CurrDr("Pre_Year").ToString)
        End While
        CurrDr.Close()

        ' Group '101' supplies the closing stock shown below (Grp_NP for gold, Pre_Year for
        ' silver), and '777' supplies the approval goods values the same way.
        strSQL = "Select * From Group_Mas Where Grp_Code='100' "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrCmd.ExecuteNonQuery()
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            xObalGold = Val(CurrDr("Grp_NP").ToString)
            xObalSilver = Val(CurrDr("Pre_Year").ToString)
        End While
        CurrDr.Close()

        strSQL = "Select * From Group_Mas Where Grp_Code='101' "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrCmd.ExecuteNonQuery()
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            xCBalGold = Val(CurrDr("Grp_NP").ToString)
            xCBalSilver = Val(CurrDr("Pre_Year").ToString)
        End While
        CurrDr.Close()
        strSQL = "Select * From Group_Mas Where Grp_Code='777' "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrCmd.ExecuteNonQuery()
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            xAppGoldAmt = Val(CurrDr("Grp_NP").ToString)
            xAppSilverAmt = Val(CurrDr("Pre_Year").ToString)
        End While
        CurrDr.Close()

        ' Starts from a single row; the left and right cursors both begin at row 0 and move on
        ' independently.
        Me.dgvGrid.Rows.Clear()
        Me.dgvGrid.Rows.Add()

        xRow = 0
        xLeftSide = 0
        xRightSide = 0

        ' CLOSING STOCK is written straight to row 0 with no row check, since the row just added
        ' is there.
        xRow = Me.dgvGrid.RowCount - 1

        'CLOSING BALANCE
        dgvGrid.Item(5, xRightSide).Value = "CLOSING STOCK"
        xRightSide = xRightSide + 1

        ' Sum of the two closing stock values and the two approval values, written as the block
        ' total beside the last of these rows.
        Dim xTotClBal As Double
        xRow = Me.dgvGrid.RowCount - 1
        ' The same guard comes before every write: if the cursor is not past the last row index, a
        ' row is appended before the cursor row is filled.
        If xRightSide <= xRow Then
            dgvGrid.Rows.Add()
        End If
        dgvGrid.Item(5, xRightSide).Value = Space(10) & "CLOSING STOCK (Gold)"
        dgvGrid.Item(8, xRightSide).Value = "S"
        dgvGrid.Item(6, xRightSide).Value = xCBalGold
        xTotClBal = xTotClBal + xCBalGold
        xRightSide = xRightSide + 1

        ' Both branches write the silver row; they differ only in whether a row is added first and
        ' in the flag, "S" when a row was added and "H" when not.
        xRow = Me.dgvGrid.RowCount - 1
        If xRightSide <= xRow Then
            dgvGrid.Rows.Add()
            dgvGrid.Item(5, xRightSide).Value = Space(10) & "CLOSING STOCK (Silver)"
            dgvGrid.Item(8, xRightSide).Value = "S"
            dgvGrid.Item(6, xRightSide).Value = xCBalSilver
            xTotClBal = xTotClBal + xCBalSilver
            xRightSide = xRightSide + 1
        Else
            dgvGrid.Item(5, xRightSide).Value = Space(10) & "CLOSING STOCK (Silver)"
            dgvGrid.Item(8, xRightSide).Value = "H"
            dgvGrid.Item(6, xRightSide).Value = xCBalSilver
            xTotClBal = xTotClBal + xCBalSilver
            xRightSide = xRightSide + 1
        End If

        xRow = Me.dgvGrid.RowCount - 1
        If xRightSide <= xRow Then
            dgvGrid.Rows.Add()
        End If
        dgvGrid.Item(5, xRightSide).Value = Space(10) & "Approval Goods Value (Gold)"
        dgvGrid.Item(6, xRightSide).Value = xAppGoldAmt
        xTotClBal = xTotClBal + xAppGoldAmt
        dgvGrid.Item(8, xRightSide).Value = "S"
        xRightSide = xRightSide + 1

        xRow = Me.dgvGrid.RowCount - 1
        If xRightSide <= xRow Then
            dgvGrid.Rows.Add()
        End If
        dgvGrid.Item(5, xRightSide).Value = Space(10) & "Approval Goods Value (Silver)"
        dgvGrid.Item(6, xRightSide).Value = xAppSilverAmt
        xTotClBal = xTotClBal + xAppSilverAmt
        dgvGrid.Item(8, xRightSide).Value = "H"
        xRightSide = xRightSide + 1


        ' The block total goes in total column 7 on the last row written, the Approval Goods Value
        ' (Silver) row.
        dgvGrid.Item(7, xRightSide - 1).Value = xTotClBal


        'run main group query for assets and liabilities
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Sorted by Grp_Type then Grp_Name, so every Assets group is handled before any
        ' Liabilities group, alphabetically within each.
        CurrCmd = New OleDbCommand("Select * From Group_Mas Where (Grp_Type='Assets' Or Grp_Type='Liabilities') Order By Grp_Type, Grp_Name", CurrConn)

        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read()
            xAsset = 0
            xLibl = 0
            xGrpType = CurrDr("Grp_Type")
            xGrpName = CurrDr("Grp_Name")
            xGrpCode = CurrDr("Grp_Code")
            xShowDtl = CurrDr("ShowDtl").ToString

            ' Groups with ShowDtl "N" or empty get a single summary row; any other value lists the
            ' group's parties under a heading row.
            If xShowDtl = "N" Or xShowDtl = "" Then

                Dim xObalDr As Double = 0
                Dim xObalCr As Double = 0
                Dim xAmtDr As Double = 0
                Dim xAmtCr As Double = 0
                Dim xCheck As Double

                Try
                    ' Each sum sits in its own Try because a Sum over no rows returns NULL, and
                    ' putting DBNull into a Double throws; the catch turns that case, or any other
                    ' failure, into 0.
                    CurrCmd = New OleDbCommand("SELECT Sum(Pr_ObalDr) FROM Party_Detail WHERE Grp_Code=?", CurrConn)
                    CurrCmd.Parameters.AddWithValue("@Grp_Code", xGrpCode)
                    xObalDr = CurrCmd.ExecuteScalar
                Catch ex As Exception
                    xObalDr = 0
                End Try

                Try
                    CurrCmd = New OleDbCommand("SELECT Sum(Pr_ObalCr) FROM Party_Detail WHERE Grp_Code=?", CurrConn)
                    CurrCmd.Parameters.AddWithValue("@Grp_Code", xGrpCode)
                    xObalCr = CurrCmd.ExecuteScalar
                Catch ex As Exception
                    xObalCr = 0
                End Try


                Try
                    ' Ledger movement counts only vouchers dated on or before the To date; the
                    ' From date plays no part in these balances.
                    CurrCmd = New OleDbCommand("SELECT Sum(Ld_AmtDr) FROM Party_Ledger WHERE Grp_Code=? And Vchrdt <= " & ToDateString & "", CurrConn)
                    CurrCmd.Parameters.AddWithValue("@Grp_Code", xGrpCode)
                    xAmtDr = CurrCmd.ExecuteScalar
                Catch ex As Exception
                    xAmtDr = 0
                End Try

                Try
                    CurrCmd = New OleDbCommand("SELECT Sum(Ld_AmtCr) FROM Party_Ledger WHERE Grp_Code=? And Vchrdt <= " & ToDateString & "", CurrConn)
                    CurrCmd.Parameters.AddWithValue("@Grp_Code", xGrpCode)
                    xAmtCr = CurrCmd.ExecuteScalar
                Catch ex As Exception
                    xAmtCr = 0
                End Try

                ' Net balance = opening Dr - opening Cr + ledger Dr - ledger Cr, rounded to 2
                ' places. Example: 1000 - 200 + 500 - 300 = 1000.
                xCheck = Math.Round(xObalDr - xObalCr + xAmtDr - xAmtCr, 2)
                If TCn.State = ConnectionState.Closed Then TCn.Open()

                ' The side depends on the sign of the balance: positive goes to the right columns
                ' and negative to the left as a positive amount, for both group types. A zero
                ' balance adds no row.
                If xGrpType = "Assets" And xCheck > 0 Then
                    xRow = Me.dgvGrid.RowCount - 1
                    If xRightSide <= xRow Then
                        dgvGrid.Rows.Add()
                    End If
                    dgvGrid.Item(5, xRightSide).Value = xGrpName
                    dgvGrid.Item(7, xRightSide).Value = xCheck
                    dgvGrid.Item(8, xRightSide).Value = "H"
                    xRightSide = xRightSide + 1
                ElseIf xGrpType = "Assets" And xCheck < 0 Then
                    xRow = Me.dgvGrid.RowCount - 1
                    If xLeftSide <= xRow Then
                        dgvGrid.Rows.Add()
                    End If
                    dgvGrid.Item(0, xLeftSide).Value = xGrpName
                    dgvGrid.Item(2, xLeftSide).Value = xCheck * -1
                    dgvGrid.Item(3, xLeftSide).Value = "H"
                    xLeftSide = xLeftSide + 1
                ElseIf xGrpType = "Liabilities" And xCheck > 0 Then
                    xRow = Me.dgvGrid.RowCount - 1
                    If xRightSide <= xRow Then
                        dgvGrid.Rows.Add()
                    End If
                    dgvGrid.Item(5, xRightSide).Value = xGrpName
                    dgvGrid.Item(7, xRightSide).Value = xCheck
                    dgvGrid.Item(8, xRightSide).Value = "H"
                    xRightSide = xRightSide + 1
                ElseIf xGrpType = "Liabilities" And xCheck < 0 Then
                    xRow = Me.dgvGrid.RowCount - 1
                    If xLeftSide <= xRow Then
                        dgvGrid.Rows.Add()
                    End If
                    dgvGrid.Item(0, xLeftSide).Value = xGrpName
                    dgvGrid.Item(2, xLeftSide).Value = xCheck * -1
                    dgvGrid.Item(3, xLeftSide).Value = "H"
                    xLeftSide = xLeftSide + 1
                End If
            Else
                ' Detail mode: writes the group heading on its own side (Assets on the right,
                ' Liabilities on the left) with no amount, then its parties below it.
                xLibAsAmtD = 0
                xLibAsAmtC = 0
                If xGrpType = "Assets" Then
                    xRow = Me.dgvGrid.RowCount - 1
                    If xRightSide <= xRow Then
                        dgvGrid.Rows.Add()
                    End If
                    dgvGrid.Item(5, xRightSide).Value = xGrpName
                    dgvGrid.Item(8, xRightSide).Value = "H"
                    xRightSide = xRightSide + 1
                ElseIf xGrpType = "Liabilities" Then
                    xRow = Me.dgvGrid.RowCount - 1
                    If xLeftSide <= xRow Then
                        dgvGrid.Rows.Add()
                    End If
                    dgvGrid.Item(0, xLeftSide).Value = xGrpName
                    dgvGrid.Item(3, xLeftSide).Value = "H"
                    xLeftSide = xLeftSide + 1
                End If

                'run query for party data for respective groups
                xLibAsAmtD = 0
                xLibAsAmtC = 0
                ' Takes parties whose GRP_CODE or PR_UNDER equals the group code; positional ?
                ' parameters bind in the order they are added.
                cmd1 = New OleDbCommand("SELECT * FROM PARTY_MAS WHERE GRP_CODE=? OR PR_UNDER=? ", CurrConn)
                cmd1.Parameters.AddWithValue("@Grp_Code", xGrpCode)
                cmd1.Parameters.AddWithValue("@Pr_Under", xGrpCode)
                dr1 = cmd1.ExecuteReader
                While dr1.Read
                    ' Reset for each party so a failed sum cannot carry the previous party's
                    ' figure forward.
                    Dim xObalDr As Double = 0
                    Dim xObalCr As Double = 0
                    Dim xAmtDr As Double = 0
                    Dim xAmtCr As Double = 0
                    Dim xCheck As Double = 0

                    xPrCode = dr1("Pr_Code")
                    xPrName = dr1("Pr_Name")

                    Try
                        CurrCmd = New OleDbCommand("SELECT Sum(Pr_ObalDr) FROM Party_Detail WHERE Pr_Code=?", CurrConn)
                        CurrCmd.Parameters.AddWithValue("@Pr_Code", xPrCode)
                        xObalDr = CurrCmd.ExecuteScalar
                    Catch ex As Exception
                        xObalDr = 0
                    End Try


                    Try
                        CurrCmd = New OleDbCommand("SELECT Sum(Pr_ObalCr) FROM Party_Detail WHERE Pr_Code=?", CurrConn)
                        CurrCmd.Parameters.AddWithValue("@Pr_Code", xPrCode)
                        xObalCr = CurrCmd.ExecuteScalar
                    Catch ex As Exception
                        xObalCr = 0
                    End Try


                    Try
                        CurrCmd = New OleDbCommand("SELECT Sum(Ld_AmtDr) FROM Party_Ledger WHERE Pr_Code=? And Vchrdt <= " & ToDateString & "", CurrConn)
                        CurrCmd.Parameters.AddWithValue("@Pr_Code", xPrCode)
                        xAmtDr = CurrCmd.ExecuteScalar
                    Catch ex As Exception
                        xAmtDr = 0
                    End Try

                    Try
                        CurrCmd = New OleDbCommand("SELECT Sum(Ld_AmtCr) FROM Party_Ledger WHERE Pr_Code=? And Vchrdt <= " & ToDateString & "", CurrConn)
                        CurrCmd.Parameters.AddWithValue("@Pr_Code", xPrCode)
                        xAmtCr = CurrCmd.ExecuteScalar
                    Catch ex As Exception
                        xAmtCr = 0
                    End Try

                    ' Same net-balance formula as the summary path, but per party code.
                    xCheck = Math.Round(xObalDr - xObalCr + xAmtDr - xAmtCr, 2)

                    ' Asset parties are listed only when their balance is positive; parties at
                    ' zero or below add neither a row nor an amount.
                    If xGrpType = "Assets" And xCheck > 0 Then
                        xRow = Me.dgvGrid.RowCount - 1
                        If xRightSide <= xRow Then
                            dgvGrid.Rows.Add()
                        End If
                        dgvGrid.Item(5, xRightSide).Value = Space(10) & xPrName
                        dgvGrid.Item(6, xRightSide).Value = xCheck
                        dgvGrid.Item(8, xRightSide).Value = "S"
                        xLibAsAmtD = xLibAsAmtD + xCheck
                        xRightSide = xRightSide + 1
                    ElseIf xGrpType = "Liabilities" Then
                        xRow = Me.dgvGrid.RowCount - 1
                        If xLeftSide <= xRow Then
                            dgvGrid.Rows.Add()
                        End If
                        dgvGrid.Item(0, xLeftSide).Value = Space(10) & xPrName
                        dgvGrid.Item(1, xLeftSide).Value = xCheck * -1
                        dgvGrid.Item(3, xLeftSide).Value = "S"
                        xLibAsAmtC = xLibAsAmtC + xCheck
                        xLeftSide = xLeftSide + 1
                    End If
                End While
                dr1.Close()


                ' The group total goes in total column 7 or 2 on the last row written on that
                ' side. If no party was listed, that row is the heading. Example: liability
                ' parties netting to -3000 and 500 give a total of 2500.
                If xGrpType = "Assets" Then
                    dgvGrid.Item(7, xRightSide - 1).Value = xLibAsAmtD
                ElseIf xGrpType = "Liabilities" Then
                    dgvGrid.Item(2, xLeftSide - 1).Value = Math.Round(xLibAsAmtC * -1, 2)
                End If
            End If
        End While

        ' l is set to the longer side's row count plus one.
        If xRightSide > xLeftSide Then
            l = xRightSide + 1
        Else
            l = xLeftSide + 1
        End If
        ' Adds only the total columns 2 and 7, so detail amounts in columns 1 and 6 are not
        ' counted twice with their group totals.
        totalLibSide = 0
        totalAssSide = 0
        I = 1
        Dim k As Integer = 0
        For k = 0 To dgvGrid.RowCount - 3
            Try
                totalLibSide = Math.Round(totalLibSide + Val(dgvGrid(2, k).Value), 2)
                totalAssSide = Math.Round(totalAssSide + Val(dgvGrid(7, k).Value), 2)
                ' Example: four rows with a heading on either side make I = 5, so the totals are
                ' written to row 5 with flag "T" on both sides.
                If dgvGrid(0, k).Value <> "" Or dgvGrid(5, k).Value <> "" Then
                    I = I + 1
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Next
        dgvGrid(2, I).Value = totalLibSide
        dgvGrid(3, I).Value = "T"
        dgvGrid(7, I).Value = totalAssSide
        dgvGrid(8, I).Value = "T"
    End Sub

    ''' <summary>
    ''' Hands the grid as it now stands to ExportExcel.
    ''' </summary>
    Private Sub btxExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btxExcel.Click
        ExportExcel(dgvGrid)
    End Sub

    ''' <summary>
    ''' Copies each non-blank grid row into Tempfile, then opens the report viewer on that data.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        If TCn.State = ConnectionState.Closed Then TCn.Open()
        CurrCmd = New OleDbCommand("Delete from Tempfile", TCn)
        CurrCmd.ExecuteNonQuery()

        Dim xRow1 As Integer = 0
        Dim xHead1 As String
        Dim xHead2 As String
        Dim xAmt1 As Double
        Dim xAmt2 As Double
        Dim xAmt3 As Double
        Dim xAmt4 As Double
        Dim xFlg1 As String
        Dim xFlg2 As String

        ' Amount cells go through Val, so empty cells become 0; empty text cells become empty
        ' strings through the & "" on each parameter.
        For xRow1 = 0 To dgvGrid.RowCount - 1
            xHead1 = dgvGrid.Item(0, xRow1).Value
            xHead2 = dgvGrid.Item(5, xRow1).Value
            xAmt1 = Val(dgvGrid.Item(1, xRow1).Value)
            xAmt2 = Val(dgvGrid.Item(2, xRow1).Value)
            xFlg1 = dgvGrid.Item(3, xRow1).Value
            xAmt3 = Val(dgvGrid.Item(6, xRow1).Value)
            xAmt4 = Val(dgvGrid.Item(7, xRow1).Value)
            xFlg2 = dgvGrid.Item(8, xRow1).Value
            ' Rows with no heading on either side are skipped, so a row holding only amounts is
            ' not printed.
            If xHead1 = "" And xHead2 = "" Then Continue For
            ' TN10 stores the grid row index so the report query below can rebuild the grid's
            ' order.
            CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD1,TFLD2,tn1,tn2,tn3,tn4,TFld3,TFld4,TN10) VALUES (?,?,?,?,?,?,?,?,?,?)", TCn)
            CurrCmd.Parameters.AddWithValue("@Company_Name", CompName & "")
            CurrCmd.Parameters.AddWithValue("@TFLD1", xHead1 & "")
            CurrCmd.Parameters.AddWithValue("@TFLD2", xHead2 & "")
            CurrCmd.Parameters.AddWithValue("@tn1", xAmt1)
            CurrCmd.Parameters.AddWithValue("@tn2", xAmt2)
            CurrCmd.Parameters.AddWithValue("@tn3", xAmt3)
            CurrCmd.Parameters.AddWithValue("@tn4", xAmt4)
            CurrCmd.Parameters.AddWithValue("@TFld3", xFlg1 & "")
            CurrCmd.Parameters.AddWithValue("@TFld4", xFlg2 & "")
            CurrCmd.Parameters.AddWithValue("@TN10", xRow1)
            CurrCmd.ExecuteNonQuery()
        Next


        ' TCn is closed after the inserts and before the viewer is created.
        TCn.Close()

        ' ReportName and strSQL are assigned before the viewer form is created and shown.
        ReportName = "BALSHEETNEW"
        strSQL = "SELECT * FROM TempFile Order By TN10"
        Dim Rpt As New rptViewer
        Rpt.MdiParent = Me.MdiParent
        Rpt.Show()
    End Sub

    ''' <summary>
    ''' Enter in the From date moves focus to the To date, and Enter there moves it to OK, so the
    ''' form can be run from the keyboard.
    ''' </summary>
    Private Sub dtpFromDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpFromDate.KeyPress
        If e.KeyChar = Chr(13) Then
            dtpToDate.Focus()
        End If
    End Sub

    Private Sub dtpToDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpToDate.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdOk.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Stores the clicked row index in the form-level xRow, which the OK handler also uses as a
    ''' scratch value while building the grid.
    ''' </summary>
    Private Sub dgvGrid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGrid.CellClick

        xRow = dgvGrid.CurrentRow.Index
    End Sub

End Class
