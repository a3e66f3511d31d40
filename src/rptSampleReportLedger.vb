' Builds a sample issue and receive ledger in one grid, for a single party or for every party
' whose Grp_Code is '777', over a date range. cmdOk_Click works through the parties one at a time.
' For each party it lists the sample vouchers from Cons_Party, with gold and silver weights summed
' from Print_File lines. It then adds the party's opening balance and its Party_Ledger money
' entries with a running balance, and ends with grand-total weight rows. The date text boxes and
' pickers mirror each other, and pressing Enter on a grid row opens that row's voucher through
' cRow. Most shared state travels in module-level globals such as CurrConn, strSQL, FromDateString
' and ReportName.
Imports System.Data.OleDb
Public Class rptSampleReportLedger

    ''' <summary>
    ''' cRow holds the row index of the last grid cell entered, set in Grid_CellEnter, and
    ''' Grid_KeyPress reads it to pick the voucher to open; it is reset to 0 at load and at the
    ''' start of each run.
    ''' </summary>
    Dim cRow, cCol As Integer
    Dim TotalValue As Double
    Dim nD As Date
    ''' <summary>
    ''' rName and cVType are copied from the globals ReportName and VchrType at load, so
    ''' cmdPrintRep_Click keeps the values in force when the form opened even after Grid_KeyPress
    ''' overwrites VchrType.
    ''' </summary>
    Dim cVType, rName As String
    Dim BType, d1, d2, d3, NewDt, MultiBill As String
    Private Sub rptSampleReportLedger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When ScreenResOK is false the form is not maximised; instead it scrolls and sizes itself
        ' to its content.
        If ScreenResOK = True Then
            Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        cRow = 0
        rName = ReportName
        cVType = VchrType
        ' The default range runs from FinStart to today, written as dd/MM/yyyy text that the
        ' parsing below relies on.
        txtFromDate.Text = Format(FinStart, "dd/MM/yyyy")
        txtToDate.Text = Format(Now, "dd/MM/yyyy")

        ' The text is split by position: characters 1-2 are the day, 4-5 the month and 7-10 the
        ' year. When SysDateFormate is "A" the parts are rebuilt month first so DateValue reads
        ' them in that order. Setting a picker also fires its ValueChanged handler, which rewrites
        ' the text box.
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then NewDt = d2 & "/" & d1 & "/" & d3
        dtpFromDate.Value = DateValue(NewDt)
        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then NewDt = d2 & "/" & d1 & "/" & d3
        dtpToDate.Value = DateValue(NewDt)
        Me.txtFromDate.Focus()
        txtFromDate.SelectAll()
        ' Columns 3 to 6 hold gold and silver issue and receive weights, shown with three
        ' decimals; column 7 holds the voucher net amount, shown with two.
        dgv.Columns(3).DefaultCellStyle.Format = "N3"
        dgv.Columns(4).DefaultCellStyle.Format = "N3"
        dgv.Columns(5).DefaultCellStyle.Format = "N3"
        dgv.Columns(6).DefaultCellStyle.Format = "N3"
        dgv.Columns(7).DefaultCellStyle.Format = "N2"
    End Sub
    Public Sub Center_Form()
        ' The usable height is the working area less 17 percent. For example, a 1000 px working
        ' area gives 830, so a 600 px tall Panel1 gets Top 115; the form is maximised first so the
        ' panel is centred on the screen.
        Dim Screen_Width As Integer = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Width()
        Dim Screen_Height As Integer = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Height() - (Screen.PrimaryScreen.WorkingArea.Size.Height() * 0.17)
        Me.WindowState = FormWindowState.Maximized
        Me.Panel1.Left = (Screen_Width - Me.Panel1.Width) / 2
        Me.Panel1.Top = (Screen_Height - Me.Panel1.Height) / 2
    End Sub
    Private Sub Clear()
        txtLCode.Clear()
        lblPartyName.Text = ""
        txtFromDate.Clear()
        txtToDate.Clear()
    End Sub
    Private Sub txtFromDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromDate.KeyPress
        ' On Enter the typed text goes to ConvertDate, and the handler then reads ReturnDate back
        ' into the box and checks xValidDate. Only a valid date sets the picker and moves focus to
        ' the To box; otherwise focus stays here for re-entry.
        If (e.KeyChar = ChrW(13)) Then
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
    End Sub
    Private Sub txtToDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToDate.KeyPress
        If (e.KeyChar = ChrW(13)) Then
            ' Works like the From box, except that a valid date moves focus to cmdOk.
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
    End Sub
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim qry As String
        Dim cmd1, cmd2 As OleDbCommand
        Dim rs1, rs2 As OleDbDataReader
        Dim Cno, Vd As String
        ' GoldDrC, GoldCrc, SilDrc and SilCrc are per-voucher sums, the Tot* variables are
        ' per-party sums, and TotalDrWt, TotalCrWt, TotalSilverIss and TotalSilverRec are grand
        ' totals across all listed parties.
        Dim TotalDrWt, TotalCrWt, TotalSilverIss, TotalSilverRec, GoldCrc, GoldDrC, SilCrc, SilDrc As Double
        Dim Metal As String
        Dim cNt As Double
        Dim i As Integer = 0
        dgv.Rows.Clear()
        TotalDrWt = 0
        TotalCrWt = 0
        TotalSilverIss = 0
        TotalSilverRec = 0
        Dim PCode As String
        Dim PName As String
        Dim Vtype As String
        Dim Vno As String

        Dim TotGoldDrC As Double = 0
        Dim TotGoldCrC As Double = 0
        Dim TotSilDrC As Double = 0
        Dim TotSilCrC As Double = 0
        ' oDr and oCr start from the party's opening balance and then accumulate ledger debits and
        ' credits; OBal is their difference shown as a positive figure, with bType DR or CR giving
        ' the side.
        Dim oDr, oCr, OBal As Double
        Dim VDr, VCr As Double
        Dim bType As String

        ' Both dates must be exactly 10 characters long, which keeps the positional Mid split
        ' below in step with the dd/MM/yyyy layout.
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
        cRow = 0
        ' Repeats the Load parsing so that a date typed without pressing Enter still reaches the
        ' pickers before querying.
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then NewDt = d2 & "/" & d1 & "/" & d3
        dtpFromDate.Value = DateValue(NewDt)
        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then NewDt = d2 & "/" & d1 & "/" & d3
        dtpToDate.Value = DateValue(NewDt)

        ' For SQL Server types the dates go into the SQL text as quoted MM/dd/yyyy literals; for
        ' any other provider the date string is wrapped in a DateValue(...) call. FromDateString
        ' and ToDateString stay in globals that cmdPrintRep_Click reuses.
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
        ' A blank party code lists every party with Grp_Code '777'; otherwise only the entered
        ' code is used, with single quotes doubled so the literal stays intact.
        If txtLCode.Text = "" Then
            strSQL = "Select * from Party_Mas Where Grp_Code='777' Order By Pr_Name"
        Else
            strSQL = "Select * from Party_Mas Where Pr_Code='" & Replace(txtLCode.Text, "'", "''") & "' Order By Pr_Name"
        End If
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader

        ' For each party the grid gets, in order, its sample voucher rows, an optional metal
        ' balance row, an optional opening balance row and its ledger rows. i is the index of the
        ' next grid row, and every Rows.Add is followed by writes to row i and then i + 1, which
        ' works because the grid was cleared first.
        While CurrDr.Read
            PCode = CurrDr("Pr_Code").ToString
            PName = CurrDr("Pr_Name").ToString
            Dim k As Integer = 0
            OBal = 0
            oDr = 0
            oCr = 0
            bType = ""
            ' Only one side of the opening balance is used, since the credit field is read only
            ' when the debit is not positive. For example, Pr_OBalDr 0 and Pr_OBalCr 250 give OBal
            ' 250 CR, and both zero give OBal 0 marked CR.
            If Val(CurrDr("Pr_OBalDr").ToString) > 0 Then
                oDr = oDr + Val(CurrDr("Pr_ObalDr").ToString)
            ElseIf Val(CurrDr("Pr_OBalCr").ToString) > 0 Then
                oCr = oCr + Val(CurrDr("Pr_ObalCr").ToString)
            End If
            OBal = oDr - oCr
            If OBal > 0 Then
                bType = "DR"
            Else
                bType = "CR"
                OBal = -OBal
            End If
            qry = ""
            ' The radio buttons choose issues, receives or both. Rows are sorted by VType first,
            ' so when both are shown the issues come before the receives.
            If rbtAll.Checked = True Then
                qry = "Select * FROM Cons_Party WHERE (Vtype='SAMPLE ISSUE' Or VType='SAMPLE RECEIVE') And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Pr_Code=? "
            ElseIf rbtIssue.Checked = True Then
                qry = "Select * FROM Cons_Party WHERE (Vtype='SAMPLE ISSUE') And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Pr_Code=? "
            ElseIf rbtReceive.Checked = True Then
                qry = "Select * FROM Cons_Party WHERE (VType='SAMPLE RECEIVE') And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Pr_Code=? "
            End If
            qry = qry & " ORDER by VType,Vchrdt,VchrNo"

            cmd1 = New OleDbCommand(qry, CurrConn)
            cmd1.Parameters.AddWithValue("?", PCode)
            rs1 = cmd1.ExecuteReader
            While rs1.Read

                Cno = rs1("Cno")
                Vtype = rs1("VType")
                Vd = Format(rs1("VchrDt"), "dd/MM/yyyy")
                cNt = Val(rs1("Cn_Net"))
                Vno = rs1("VchrNo")

                GoldDrC = 0
                GoldCrc = 0
                SilDrc = 0
                SilCrc = 0

                ' Each voucher's Print_File lines are read by Cno. TR_Wiss adds to the issue side
                ' and TR_Wrec to the receive side, for GOLD and SILVER only; lines with any other
                ' metal add nothing.
                cmd2 = New OleDbCommand("Select * FROM Print_File WHERE Cno=?", CurrConn)
                cmd2.Parameters.AddWithValue("?", Cno)
                rs2 = cmd2.ExecuteReader

                While rs2.Read
                    Metal = rs2("Tr_Metal").ToString
                    If (Metal = "GOLD") Then
                        GoldDrC = GoldDrC + Val(rs2("TR_Wiss").ToString)
                        GoldCrc = GoldCrc + Val(rs2("TR_Wrec").ToString)
                        TotGoldDrC = TotGoldDrC + Val(rs2("TR_Wiss").ToString)
                        TotGoldCrC = TotGoldCrC + Val(rs2("TR_Wrec").ToString)
                    End If
                    If (Metal = "SILVER") Then
                        SilDrc = SilDrc + Val(rs2("TR_Wiss").ToString)
                        SilCrc = SilCrc + Val(rs2("TR_Wrec").ToString)
                        TotSilDrC = TotSilDrC + Val(rs2("TR_Wiss").ToString)
                        TotSilCrC = TotSilCrC + Val(rs2("TR_Wrec").ToString)
                    End If
                End While
                rs2.Close()

                TotalDrWt = TotalDrWt + GoldDrC
                TotalCrWt = TotalCrWt + GoldCrc
                ' TotalSilverIss and TotalSilverRec fill the silver columns of the grand total row.
                TotalSilverIss = TotalSilverIss + SilDrc
                TotalSilverRec = TotalSilverRec + SilCrc

                ' Columns 13 to 15 keep Cno, VType and the party code, which Grid_KeyPress reads
                ' to open the voucher; receive rows are tinted pink.
                dgv.Rows.Add()
                dgv.Item(0, i).Value = Vd
                dgv.Item(1, i).Value = Vno
                dgv.Item(2, i).Value = PName
                dgv.Item(3, i).Value = GoldDrC
                dgv.Item(4, i).Value = GoldCrc
                dgv.Item(5, i).Value = SilDrc
                dgv.Item(6, i).Value = SilCrc
                dgv.Item(7, i).Value = cNt
                dgv.Item(13, i).Value = Cno
                dgv.Item(14, i).Value = Vtype
                dgv.Item(15, i).Value = PCode

                If Vtype = "SAMPLE RECEIVE" Then
                    dgv.Rows(i).DefaultCellStyle.BackColor = Color.LightPink
                End If
                i = i + 1
            End While
            rs1.Close()

            ' The party's balance row appears only when issued minus received is nonzero for gold
            ' or silver. For example, 12.5 gold issued and 10 received shows 2.5 under "Balance
            ' Gold".
            If (TotGoldDrC - TotGoldCrC) <> 0 Or (TotSilDrC - TotSilCrC) <> 0 Then
                dgv.Rows.Add()
                dgv.Item(3, i).Value = "Balance Gold"
                dgv.Item(4, i).Value = (TotGoldDrC - TotGoldCrC)
                dgv.Item(5, i).Value = "Balance Silver"
                dgv.Item(6, i).Value = (TotSilDrC - TotSilCrC)
                dgv.Rows(i).DefaultCellStyle.BackColor = Color.LightSkyBlue
                i = i + 1
            End If

            ' The per-party totals are reset here so the next party's balance row starts from
            ' zero.
            TotSilDrC = 0
            TotSilCrC = 0
            TotGoldDrC = 0
            TotGoldCrC = 0

            ' The opening balance row is added only when it is nonzero; the amount goes in column
            ' 10, the side in column 11 and the label in column 12.
            If OBal <> 0 Then
                dgv.Rows.Add()
                dgv.Item(2, i).Value = PName
                dgv.Item(10, i).Value = OBal.ToString
                dgv.Item(11, i).Value = bType
                dgv.Item(12, i).Value = "OPENING BALANCE"
                i = i + 1
            End If

            ' The running balance continues from the opening figures and is rounded to 2 decimals.
            ' For example, an opening 50 CR (oCr 50) followed by an 80 debit gives OBal 30 DR, and
            ' a further 40 credit gives 10 CR.
            qry = "Select * from Party_Ledger Where Pr_Code=? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ")"
            qry = qry & " ORDER BY VchrDt,VchrNo"

            cmd1 = New OleDbCommand(qry, CurrConn)
            cmd1.Parameters.AddWithValue("?", PCode)
            rs1 = cmd1.ExecuteReader
            While rs1.Read
                dgv.Rows.Add()
                Vd = Format(rs1("VchrDt"), "dd/MM/yyyy")
                VDr = Val(rs1("Ld_Amtdr").ToString)
                VCr = Val(rs1("Ld_Amtcr").ToString)
                Vtype = rs1("VType").ToString
                oDr = oDr + VDr
                oCr = oCr + VCr
                OBal = Math.Round(oDr - oCr, 2)
                If OBal > 0 Then
                    bType = "DR"
                Else
                    bType = "CR"
                    OBal = -OBal
                End If
                dgv.Item(0, i).Value = Vd
                dgv.Item(1, i).Value = rs1("VchrNo")
                dgv.Item(2, i).Value = rs1("Pr_Name")
                dgv.Item(8, i).Value = VDr.ToString
                dgv.Item(9, i).Value = VCr.ToString
                dgv.Item(10, i).Value = OBal.ToString
                dgv.Item(11, i).Value = bType
                dgv.Item(12, i).Value = Vtype
                i = i + 1
            End While
            rs1.Close()
        End While
        CurrDr.Close()

        ' The yellow row sums weights across every listed party, and the green row after it gives
        ' the overall gold and silver balance.
        dgv.Rows.Add()
        dgv.Item(2, i).Value = "Total Weight"
        dgv.Item(3, i).Value = TotalDrWt
        dgv.Item(4, i).Value = TotalCrWt
        dgv.Item(5, i).Value = TotalSilverIss
        dgv.Item(6, i).Value = TotalSilverRec
        dgv.Rows(i).DefaultCellStyle.BackColor = Color.Yellow
        i = i + 1
        dgv.Item(3, i).Value = "Balance Gold"
        dgv.Item(4, i).Value = TotalDrWt - TotalCrWt
        dgv.Item(5, i).Value = "Balance Silver"
        dgv.Item(6, i).Value = TotalSilverIss - TotalSilverRec
        dgv.Rows(i).DefaultCellStyle.BackColor = Color.LightGreen
        i = i + 1

        CurrConn.Close()

    End Sub
    ''' <summary>
    ''' Every key first clears LedgerBillNo and LedgerCno. On Enter, the values of row cRow are
    ''' copied into the globals, BillLedger is set to True, and trnSampleIssue is opened as an MDI
    ''' child of MainForm for either sample voucher type. Escape closes the form.
    ''' </summary>
    Private Sub Grid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgv.KeyPress
        Try
            LedgerBillNo = ""
            LedgerCno = ""
            If e.KeyChar = Chr(13) Then
                BillLedger = True
                LedgerBillNo = dgv(1, cRow).Value
                LedgerCno = dgv(13, cRow).Value
                VchrType = dgv(14, cRow).Value
                ProcedureName = dgv(14, cRow).Value
                LedgerParty = dgv(15, cRow).Value

                If VchrType = "SAMPLE ISSUE" Then
                    Dim FrmObj As Form
                    FrmObj = New trnSampleIssue
                    FrmObj.MdiParent = MainForm
                    FrmObj.Show()
                End If
                If VchrType = "SAMPLE RECEIVE" Then
                    Dim FrmObj As Form
                    FrmObj = New trnSampleIssue
                    FrmObj.MdiParent = MainForm
                    FrmObj.Show()
                End If

            End If

            If e.KeyChar = Chr(27) Then
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub Grid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellEnter
        EnterKey = False
        ' Keeps cRow on the row of the cell just entered, so Enter acts on the highlighted row.
        cRow = e.RowIndex
    End Sub
    Private Sub dgv_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgv.RowPostPaint
        ' This is done to set Row header number. Do not write any other code below this line.
        Dim strRowNumber As String = (e.RowIndex + 1).ToString
        ' The header is widened to the text width plus 20 px and is never narrowed. The number is
        ' drawn 15 px from the row's left edge and centred vertically, so row index 9 shows "10".
        Dim size As SizeF = e.Graphics.MeasureString(strRowNumber, Me.Font)
        If dgv.RowHeadersWidth < Convert.ToInt32(size.Width + 20) Then dgv.RowHeadersWidth = Convert.ToInt32(size.Width + 20)
        Dim b As Brush = SystemBrushes.ControlText
        e.Graphics.DrawString(strRowNumber, Me.Font, b, e.RowBounds.Location.X + 15, e.RowBounds.Location.Y + ((e.RowBounds.Height - size.Height) / 2))
    End Sub
    Private Sub dtpFromDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFromDate.ValueChanged
        ' Keeps the text box in dd/MM/yyyy form so that the positional parse in cmdOk_Click
        ' matches the picker.
        txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub dtpToDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' Leaves CurrConn closed, whatever state it was in, before the form closes.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
        Me.Close()
    End Sub
    Private Sub ComputeBySalesSalesID(ByVal dataSet As DataSet)
        Dim ordersTable As DataTable = dataSet.Tables("Orders")
        ' Compute the sum of the Total column for EmpID 5.
        Dim totalSum As [Object] = ordersTable.Compute("Sum(Total)", "EmpID = 5")
    End Sub
    Private Sub cmdPrintRep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintRep.Click

        ' The query is chosen by rName, captured at load. For any other rName, strSQL keeps its
        ' previous value. The date range comes from FromDateString and ToDateString as last set by
        ' cmdOk_Click. The credit report lists only vouchers whose Cn_Net exceeds Cn_Amtpay.
        If rName = "SALE REPORT" Or rName = "PURCHASE REPORT" Or rName = "SALE CHL REPORT" Or rName = "PURCHASE CHL REPORT" Then
            strSQL = "Select VchrNo,VchrDt,Pr_Name,Cn_Gross,Cn_Making,Cn_Tax,Cn_Se,Cn_Net,Fin_Yr,CNo FROM Cons_Party WHERE VType='" & Replace(cVType, "'", "''") & "' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") ORDER by Vchrdt,VchrNo"
        ElseIf rName = "CREDITSL REPORT" Then
            strSQL = "Select VchrNo,VchrDt,Pr_Name,Cn_Net,Cn_Amtpay,Cn_Net-Cn_Amtpay,CNo FROM Cons_Party WHERE VType='" & Replace(cVType, "'", "''") & "' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Net-Cn_AmtPay>0 ORDER by Vchrdt,VchrNo"
        End If
        ReportName = rName
        Dim FrmObj As Form
        FrmObj = New rptViewer
        FrmObj.MdiParent = MainForm
        FrmObj.Show()
    End Sub
    Private Sub dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyDown
        ' Enter moves the current cell right instead of down. totalColumn shrinks past trailing
        ' hidden columns to find the last visible one. From that column the cell wraps to column 0
        ' of the next row, or stays put on the last row. e.Handled stops the grid's own Enter
        ' handling.
        If e.KeyCode = Keys.Enter Then
            Dim totalColumn As Integer = dgv.ColumnCount
            Do While Not dgv.Columns(totalColumn - 1).Visible : totalColumn -= 1 : Loop
            Dim totalRow As Integer = dgv.RowCount
            Dim currCell As DataGridViewCell = dgv.CurrentCell
            If currCell.ColumnIndex = totalColumn - 1 Then
                If currCell.RowIndex < totalRow - 1 Then
                    dgv.CurrentCell = dgv(0, currCell.RowIndex + 1)
                End If
            Else
                dgv.CurrentCell = dgv(currCell.ColumnIndex + 1, currCell.RowIndex)
            End If
            e.Handled = True
        End If
    End Sub
    Private Sub GridBrowse_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            dgv.Focus()
        End If
    End Sub
    Private Sub txtPatient_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If (e.KeyChar = ChrW(13)) Then
            cmdOk.Focus()
        End If
    End Sub
    Private Sub txtLCode_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLCode.KeyPress
        Try
            ' With an empty box, Enter opens masParty as a modal help dialog with ProcedureName
            ' "PHELP" and then takes LCode as the code. The code is looked up in Party_Mas: if it
            ' is found the name is shown and focus ends on cmdOk; if not, the box is cleared for
            ' re-entry.
            If e.KeyChar = Chr(13) Then
                If txtLCode.Text = "" Then
                    FilterCode = ""
                    ProcedureName = "PHELP"
                    Using Hlp As New masParty
                        Hlp.ShowDialog()
                    End Using
                    txtLCode.Text = LCode
                End If
                ProcedureName = ""
                FilterCode = ""
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", txtLCode.Text)
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    txtLCode.Text = CurrDr("Pr_Code").ToString
                    lblPartyName.Text = CurrDr("Pr_Name").ToString
                    CurrDr.Close()
                    CurrConn.Close()
                    txtFromDate.Focus()
                Else
                    CurrDr.Close()
                    CurrConn.Close()
                    MessageBox.Show("No Code Exist")
                    txtLCode.Clear()
                    txtLCode.Focus()
                    Exit Sub
                End If
                cmdOk.Focus()
            End If
            ' Escape clears the LCode and LName globals along with the box and label, then closes
            ' the form.
            If e.KeyChar = Chr(27) Then
                LCode = ""
                LName = ""
                txtLCode.Clear()
                lblPartyName.Text = ""
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
