' Builds a per-party report of sample issue and sample receive vouchers over a date range, shown
' in the grid dgv. Load fills the date boxes and their pickers. Each date box and its picker are
' kept in step, and cmdOk_Click turns them into SQL date literals. For each party, cmdOk_Click
' reads the vouchers from Cons_Party and sums their gold and silver weights from Print_File lines.
' It then lists the party's ledger rows from Party_Ledger with a running balance and appends
' balance and total rows. Pressing Enter on a voucher row stores that row's keys in shared
' variables and opens trnSampleIssue, and the shared connection CurrConn is opened on demand and
' closed when the report ends.
Imports System
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Drawing

Public Class rptSampleReports
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Index of the grid row last entered. Grid_CellEnter sets it and Grid_KeyPress reads it to
    ''' choose the voucher to open.
    ''' </summary>
    Dim cRow As Integer
    Dim cCol As Integer
    Dim TotalValue As Double
    Dim nD As DateTime
    Dim cVType, rName As String
    Dim BType As String
    ''' <summary>
    ''' d1, d2 and d3 hold the day, month and year pieces cut from a dd/MM/yyyy text, and NewDt is
    ''' the string rebuilt from them for DateValue.
    ''' </summary>
    Dim d1, d2, d3, NewDt As String
    Dim MultiBill As String


#End Region

    Private Sub rptSampleReports_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When ScreenResOK is true the form is maximized and its panel centred. Otherwise every
        ' statement after Else runs, so the form scrolls and sizes itself to its content.
        If ScreenResOK Then Center_Form() Else AutoScroll = True : AutoSize = True : AutoSizeMode = AutoSizeMode.GrowAndShrink

        cRow = 0
        rName = ReportName
        cVType = VchrType

        ' The boxes are filled as dd/MM/yyyy, so characters 1-2, 4-5 and 7-10 are the day, month
        ' and year. With SysDateFormate "A" the month goes first: a text starting 05/04 gives
        ' NewDt starting 04/05. Setting a picker fires its ValueChanged handler, which rewrites
        ' the box in dd/MM/yyyy form.
        txtFromDate.Text = Format(FinStart, "dd/MM/yyyy")
        txtToDate.Text = Format(Now, "dd/MM/yyyy")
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

        txtFromDate.Focus() : txtFromDate.SelectAll()

        ' Columns 3 to 6 hold gold and silver weights shown to three decimals, and column 7 holds
        ' the amount shown to two.
        dgv.Columns(3).DefaultCellStyle.Format = "N3"
        dgv.Columns(4).DefaultCellStyle.Format = "N3"
        dgv.Columns(5).DefaultCellStyle.Format = "N3"
        dgv.Columns(6).DefaultCellStyle.Format = "N3"
        dgv.Columns(7).DefaultCellStyle.Format = "N2"

    End Sub

    ''' <summary>
    ''' Maximizes the form and centres Panel1 in the screen's working area, with 17% cut from the
    ''' height first. For example, a height of 1000 becomes 830, and a panel 430 high gets Top 200.
    ''' </summary>
    Public Sub Center_Form()
        Dim dWidth, dHeight As Integer
        Dim rHeightCut As Double
        dWidth = Screen.PrimaryScreen.WorkingArea.Size.Width
        dHeight = Screen.PrimaryScreen.WorkingArea.Size.Height
        rHeightCut = 0.17
        dHeight = CInt(dHeight - dHeight * rHeightCut)
        Me.WindowState = FormWindowState.Maximized
        Panel1.Left = (dWidth - Panel1.Width) / 2
        Panel1.Top = (dHeight - Panel1.Height) / 2
    End Sub

    ''' <summary>
    ''' Empties the party code, the party name label and both date boxes.
    ''' </summary>
    Private Sub Clear()
        txtLCode.Clear()
        lblPartyName.Text = ""
        txtFromDate.Clear()
        txtToDate.Clear()


    End Sub

    ''' <summary>
    ''' On Enter, ConvertDate reformats the typed text, leaving its results in ReturnDate and
    ''' xValidDate. A valid date updates the picker and moves focus to the To date. Otherwise a
    ''' message is shown and focus stays here.
    ''' </summary>
    Private Sub txtFromDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtFromDate.Text)
            txtFromDate.Text = ReturnDate
            If IsDate(xValidDate) Then dtpFromDate.Value = xValidDate Else MsgBox("Eh? Error in date.") : txtFromDate.Focus() : Exit Sub
            txtToDate.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Works the same way as the From date handler, but on success it moves focus to the OK button.
    ''' </summary>
    Private Sub txtToDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtToDate.Text)
            txtToDate.Text = ReturnDate
            If IsDate(xValidDate) Then dtpToDate.Value = xValidDate Else MsgBox("Eh? Error in date.") : txtToDate.Focus() : Exit Sub
            cmdOk.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the whole grid from the database. It first writes the rows for each party in turn
    ''' and then writes the grand-total rows. When chkPending is checked, only one summary row is
    ''' written for each party whose gold or silver is still unbalanced, followed by the final
    ''' balance row.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim sSql, ClsSql, EmpSql, ProSql As String
        Dim Irow As Integer = 0
        dgv.Rows.Clear()
        Dim SType As String
        Dim DebitSum As Double = 0
        Dim CreditSum As Double = 0

        Dim SilverIss As Double = 0
        Dim SilverRec As Double = 0
        Dim PSWISS As Double = 0
        Dim PSWREC As Double = 0
        Dim NetAmount As Double = 0
        Dim DaysRate As Double = 0
        Dim PRemark As String = Nothing

        Dim LPCode, LPName, VchrDate, BPType, BPName As String
        Dim GPGWISS As Double = 0
        Dim GPGWREC As Double = 0
        Dim GPSWISS As Double = 0
        Dim GPSWREC As Double = 0

        Dim GoldIss As Double = 0
        Dim GoldRec As Double = 0
        Dim TotGoldIss As Double = 0
        Dim TotGoldRec As Double = 0
        Dim tWiss, tWrec As Double
        Dim tmetal As String
        Dim cno As String
        Dim OBalType As String = ""
        Dim OpeningBalance As Double = 0
        Dim DrOpeningBalance As Double = 0
        Dim CrOpeningBalance As Double = 0
        Dim BillNo As String
        Dim CurrCmd1, CurrCmd2 As OleDbCommand
        Dim CurrDr1, CurrDr2 As OleDbDataReader
        Dim LedgerDate, LedgerVType As String

        ' Each date text must be exactly ten characters, as dd/MM/yyyy is, before the date pieces
        ' are cut out below.
        If Len(txtFromDate.Text) <> "10" Then MsgBox("Enter correct date.") : txtFromDate.Focus() : Exit Sub
        If Len(txtToDate.Text) <> "10" Then MsgBox("Enter correct date.") : txtToDate.Focus() : Exit Sub

        ' The pickers are re-read from the boxes, so text typed without pressing Enter is still
        ' used.
        cRow = 0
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

        ' For SQL Server, the dates become quoted MM/dd/yyyy literals. For other databases they
        ' are wrapped in DateValue(...), and either form is joined into the voucher and ledger
        ' queries below.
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

        ' With no party code entered, every party in group 777 is reported in name order.
        ' Otherwise only the party whose code matches is reported.
        If txtLCode.Text = "" Then strSQL = "Select * from Party_Mas Where Grp_Code='777' Order By Pr_Name" _
        Else strSQL = "Select * from Party_Mas Where Pr_Code=? Order By Pr_Name"

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        If txtLCode.Text <> "" Then CurrCmd.Parameters.AddWithValue("@Pr_Code", txtLCode.Text)
        CurrDr = CurrCmd.ExecuteReader

        Dim CreditOpeningBalance, DebitOpeningBalance, OpeningBalanceAmount As String
        Dim RowDebit, RowCredit As Double
        Dim EType As String
        Dim ECount As Integer
        Do While CurrDr.Read
            LPCode = CurrDr("Pr_Code").ToString
            LPName = CurrDr("Pr_Name").ToString
            ECount = 0
            OpeningBalanceAmount = 0
            DebitOpeningBalance = 0
            CreditOpeningBalance = 0
            EType = ""

            ' Only one side of the stored opening balance is used: debit if it is positive, else
            ' credit if that is positive.
            If Val(CurrDr("Pr_OBalDr").ToString) > 0 Then
                DebitOpeningBalance += Val(CurrDr("Pr_ObalDr").ToString)
            ElseIf Val(CurrDr("Pr_OBalCr").ToString) > 0 Then
                CreditOpeningBalance += Val(CurrDr("Pr_ObalCr").ToString)
            End If

            ' The sign of the net picks DR or CR, and the amount is kept positive. Debit 500 gives
            ' 500 DR, and credit 200 gives -200, shown as 200 CR. A zero net is marked CR and,
            ' being zero, adds no opening row.
            OpeningBalanceAmount = DebitOpeningBalance - CreditOpeningBalance
            If OpeningBalanceAmount > 0 Then
                EType = "DR"
            Else
                EType = "CR"
                OpeningBalanceAmount = -OpeningBalanceAmount
            End If

            SType = ""
            ' The radio buttons choose which voucher types are read. Ordering by VType lists all
            ' of a party's issues before its receives.
            If rbtAll.Checked = True Then
                SType = "Select * FROM Cons_Party WHERE (Vtype='SAMPLE ISSUE' Or VType='SAMPLE RECEIVE') And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Pr_Code=? "

            ElseIf rbtIssue.Checked = True Then
                SType = "Select * FROM Cons_Party WHERE (Vtype='SAMPLE ISSUE') And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Pr_Code=? "

            ElseIf rbtReceive.Checked = True Then
                SType = "Select * FROM Cons_Party WHERE (VType='SAMPLE RECEIVE') And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Pr_Code=? "
            End If
            SType = SType & " ORDER by VType,Vchrdt,VchrNo"
            Dim NOR As Integer = 0
            CurrCmd1 = New OleDbCommand(SType, CurrConn)
            CurrCmd1.Parameters.AddWithValue("@Pr_Code", LPCode)
            CurrDr1 = CurrCmd1.ExecuteReader()
            Do While CurrDr1.Read
                cno = CurrDr1("Cno")
                BPType = CurrDr1("VType")
                VchrDate = Format(CurrDr1("VchrDt"), "dd/MM/yyyy")
                ' Cn_Net is the voucher's amount, and Val turns a non-numeric value into 0.
                NetAmount = Val(CurrDr1("Cn_Net"))
                BillNo = CurrDr1("VchrNo")
                ' GoldIss collects gold issued and GoldRec gold received for this voucher only.
                ' SilverIss and SilverRec do the same for silver.
                GoldIss = 0
                GoldRec = 0
                SilverIss = 0
                SilverRec = 0
                ' Each Print_File line with this voucher's Cno adds its issued and received weight
                ' to the voucher sums and to the party sums (GPGWISS and the others) for its
                ' metal. Lines for any metal other than GOLD or SILVER add nothing. DaysRate and
                ' PRemark end up holding the last line's values.
                CurrCmd2 = New OleDbCommand("Select * FROM Print_File WHERE Cno=?", CurrConn)
                CurrCmd2.Parameters.AddWithValue("@Cno", cno)
                CurrDr2 = CurrCmd2.ExecuteReader()
                Do While CurrDr2.Read
                    tmetal = CurrDr2("Tr_Metal").ToString
                    DaysRate = Val(CurrDr2("Tr_DaysRate").ToString)
                    PRemark = CurrDr2("Tr_Remark").ToString
                    If tmetal = "GOLD" Then
                        GoldIss += Val(CurrDr2("TR_Wiss").ToString)
                        GoldRec += Val(CurrDr2("TR_Wrec").ToString)
                        GPGWISS += Val(CurrDr2("TR_Wiss").ToString)
                        GPGWREC += Val(CurrDr2("TR_Wrec").ToString)
                    End If
                    If tmetal = "SILVER" Then
                        SilverIss += Val(CurrDr2("TR_Wiss").ToString)
                        SilverRec += Val(CurrDr2("TR_Wrec").ToString)
                        GPSWISS += Val(CurrDr2("TR_Wiss").ToString)
                        GPSWREC += Val(CurrDr2("TR_Wrec").ToString)
                    End If
                Loop
                CurrDr2.Close()

                ' Grand totals run across all parties and are added up even when only pending
                ' balances are shown.
                TotGoldIss += GoldIss
                TotGoldRec += GoldRec
                tWiss += SilverIss
                tWrec += SilverRec

                If chkPending.Checked = False Then

                    ' Columns 13 to 15 carry the voucher's Cno, its type and the party code, which
                    ' Grid_KeyPress reads back when Enter is pressed on this row.
                    dgv.Rows.Add()
                    dgv(0, Irow).Value = VchrDate                        'Date
                    dgv(1, Irow).Value = BillNo                          'Bill No
                    dgv(2, Irow).Value = LPName                          'Name
                    dgv(3, Irow).Value = GoldIss                         'Wt Gold Iss
                    dgv(4, Irow).Value = GoldRec                         'Wt Gold Rec
                    dgv(5, Irow).Value = SilverIss                       'Wt Silver Iss
                    dgv(6, Irow).Value = SilverRec                       'Wt Silver Rec
                    dgv(7, Irow).Value = NetAmount                       'Amount

                    dgv(13, Irow).Value = cno
                    dgv(14, Irow).Value = BPType
                    dgv(15, Irow).Value = LPCode
                    dgv(16, Irow).Value = DaysRate
                    dgv(17, Irow).Value = PRemark  'Remark
                    ' Receive vouchers are tinted pink to set them apart from issues.
                    If BPType = "SAMPLE RECEIVE" Then dgv.Rows(Irow).DefaultCellStyle.BackColor = Color.LightPink
                    Irow += 1
                    NOR += 1
                End If
            Loop
            CurrDr1.Close()

            If chkPending.Checked = False Then
                ' Opening balance row: the amount goes in column 10 and DR or CR in column 11.
                If OpeningBalanceAmount <> 0 Then
                    dgv.Rows.Add()
                    dgv(2, Irow).Value = LPName     'Name
                    dgv(10, Irow).Value = OpeningBalanceAmount.ToString
                    dgv(11, Irow).Value = EType
                    dgv(12, Irow).Value = "OPENING BALANCE"
                    Irow += 1
                End If

                ' Each ledger row adds its debit and credit to the opening sides, and the running
                ' balance is recomputed from them. An opening 500 DR followed by a credit of 700
                ' gives 500 - 700 = -200, shown as 200 CR.
                SType = "Select * from Party_Ledger Where Pr_Code=? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ")"
                SType = SType & " ORDER BY VchrDt,VchrNo"
                CurrCmd1 = New OleDbCommand(SType, CurrConn)
                CurrCmd1.Parameters.AddWithValue("@Pr_Code", LPCode)
                CurrDr1 = CurrCmd1.ExecuteReader()
                Do While CurrDr1.Read
                    dgv.Rows.Add()
                    LedgerDate = Format(CurrDr1("VchrDt"), "dd/MM/yyyy")
                    RowDebit = Val(CurrDr1("Ld_Amtdr").ToString)
                    RowCredit = Val(CurrDr1("Ld_Amtcr").ToString)
                    LedgerVType = CurrDr1("VType").ToString
                    DebitOpeningBalance += RowDebit
                    CreditOpeningBalance += RowCredit
                    ' Rounding to two places keeps tiny floating-point remainders from turning a
                    ' zero balance into a non-zero one.
                    OpeningBalanceAmount = Math.Round(DebitOpeningBalance - CreditOpeningBalance, 2)
                    If OpeningBalanceAmount > 0 Then
                        EType = "DR"
                    Else
                        EType = "CR"
                        OpeningBalanceAmount = -OpeningBalanceAmount
                    End If
                    dgv(0, Irow).Value = LedgerDate                               'LDt
                    dgv(1, Irow).Value = CurrDr1("VchrNo")                        'bill no
                    dgv(2, Irow).Value = CurrDr1("Pr_Name")                       'Name
                    dgv(8, Irow).Value = RowDebit.ToString                        'Debit
                    dgv(9, Irow).Value = RowCredit.ToString                       'Credit
                    dgv(10, Irow).Value = OpeningBalanceAmount.ToString           'Balance
                    dgv(11, Irow).Value = EType                                   'DR or CR
                    dgv(12, Irow).Value = LedgerVType                             'Voucher type

                    Irow += 1
                Loop
                CurrDr1.Close()
            End If

            If chkPending.Checked = False Then
                ' The party's balance row appears when its gold or silver is unbalanced, or when
                ' it had at least one voucher row, even if that row balances to zero.
                If GPGWISS - GPGWREC <> 0 Or GPSWISS - GPSWREC <> 0 Or NOR > 0 Then
                    dgv.Rows.Add()
                    dgv(3, Irow).Value = "Balance Gold"
                    dgv(4, Irow).Value = GPGWISS - GPGWREC
                    dgv(5, Irow).Value = "Balance Silver"
                    dgv(6, Irow).Value = GPSWISS - GPSWREC
                    dgv.Rows(Irow).DefaultCellStyle.BackColor = Color.LightSkyBlue
                    Irow += 1
                End If
            End If

            If chkPending.Checked = True Then
                ' In pending mode a party whose issued and received weights match for both metals
                ' gets no row at all.
                If GPGWISS - GPGWREC <> 0 Or GPSWISS - GPSWREC <> 0 Then
                    dgv.Rows.Add()
                    dgv(2, Irow).Value = LPName
                    dgv(4, Irow).Value = GPGWISS - GPGWREC
                    dgv(6, Irow).Value = GPSWISS - GPSWREC
                    dgv.Rows(Irow).DefaultCellStyle.BackColor = Color.LightSkyBlue
                    Irow += 1
                End If
            End If

            ' The party sums are cleared here so that the next party starts from zero. The grand
            ' totals are not cleared.
            GPSWISS = 0
            GPSWREC = 0
            GPGWISS = 0
            GPGWREC = 0
        Loop
        CurrDr.Close()

        ' In full mode a yellow total-weight row comes before the green balance row, and in
        ' pending mode only the green row is added. For example, gold totals of 12.5 issued and 10
        ' received give a gold balance of 2.5.
        dgv.Rows.Add()
        If chkPending.Checked = False Then
            dgv(2, Irow).Value = "Total Weight"
            dgv(3, Irow).Value = TotGoldIss
            dgv(4, Irow).Value = TotGoldRec
            dgv(5, Irow).Value = tWiss
            dgv(6, Irow).Value = tWrec
            dgv.Rows(Irow).DefaultCellStyle.BackColor = Color.Yellow
            Irow += 1
            dgv.Rows.Add()
        End If

        dgv(3, Irow).Value = "Balance Gold"
        dgv(4, Irow).Value = TotGoldIss - TotGoldRec
        dgv(5, Irow).Value = "Balance Silver"
        dgv(6, Irow).Value = tWiss - tWrec
        dgv.Rows(Irow).DefaultCellStyle.BackColor = Color.LightGreen
        Irow += 1

        ' The connection opened for the report is closed only after every reader has been closed.
        CurrConn.Close()

    End Sub

    ''' <summary>
    ''' Enter uses cRow, the row last entered, and copies its bill number, Cno, type and party code
    ''' into shared variables before showing trnSampleIssue. Both voucher types open that same form.
    ''' Rows with no type in column 14, such as opening, ledger and balance rows, open nothing.
    ''' Escape closes the report, and any error is shown as a message.
    ''' </summary>
    Private Sub Grid_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles dgv.KeyPress
        Try
            LedgerBillNo = "" : LedgerCno = ""

            If e.KeyChar = Chr(13) Then
                BillLedger = True
                LedgerBillNo = dgv(1, cRow).Value
                LedgerCno = dgv(13, cRow).Value
                VchrType = dgv(14, cRow).Value
                ProcedureName = dgv(14, cRow).Value
                LedgerParty = dgv(15, cRow).Value


                If VchrType = "SAMPLE ISSUE" Then
                    Dim trn As New trnSampleIssue
                    trn.MdiParent = MainForm
                    trn.Show()
                End If

                If VchrType = "SAMPLE RECEIVE" Then
                    Dim trn As New trnSampleIssue
                    trn.MdiParent = MainForm
                    trn.Show()
                End If

            End If

            If e.KeyChar = Chr(Keys.Escape) Then
                Me.Close()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Tracks the current row for Grid_KeyPress and resets the shared EnterKey flag.
    ''' </summary>
    Private Sub Grid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellEnter
        EnterKey = False
        cRow = e.RowIndex
    End Sub

    ''' <summary>
    ''' Draws the 1-based row number in each row header, centred vertically. The header is widened
    ''' to the text width plus 20 pixels whenever a number does not fit, and it never narrows.
    ''' </summary>
    Private Sub dgv_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgv.RowPostPaint
        Dim strRowNumber As String = (e.RowIndex + 1).ToString()
        Dim size = e.Graphics.MeasureString(strRowNumber, Me.Font)
        If dgv.RowHeadersWidth < Convert.ToInt32((size.Width + 20)) Then
            dgv.RowHeadersWidth = Convert.ToInt32((size.Width + 20))
        End If
        Dim b As Brush = SystemBrushes.ControlText
        e.Graphics.DrawString(strRowNumber, Me.Font, b, e.RowBounds.Location.X + 15, e.RowBounds.Location.Y + ((e.RowBounds.Height - size.Height) / 2))
    End Sub

    ''' <summary>
    ''' Keeps the text box in dd/MM/yyyy form whenever the picker changes, whether a user changed it
    ''' or code set its value.
    ''' </summary>
    Private Sub dtpFromDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFromDate.ValueChanged
        txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub dtpToDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' The connection is opened if it is closed and then closed, so it always ends up closed before
    ''' the form closes.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
        Me.Close()
    End Sub

    Private Sub ComputeBySalesSalesID(ByVal dataSet As DataSet)

        Dim ordersTable As DataTable = dataSet.Tables("Orders")

        Dim totalCost As Object = ordersTable.Compute("Sum(Total)", "EmpID = 5")

    End Sub

    ''' <summary>
    ''' Hands the grid as displayed to ExportExcel.
    ''' </summary>
    Private Sub cmdPrintRep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintRep.Click
        ExportExcel(dgv)
    End Sub

    Private Sub dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim cCount As Integer = dgv.ColumnCount
            Dim rCount As Integer = dgv.RowCount
            Dim cCell As DataGridViewCell = dgv.CurrentCell
            ' Enter moves one visible cell right and wraps to the first cell of the next row. It
            ' stops on the last cell of the last row.
            If cCell.ColumnIndex = (cCount - 1) Then
                If cCell.RowIndex < (rCount - 1) Then
                    dgv.CurrentCell = dgv(0, (cCell.RowIndex + 1))
                End If
            Else
                Dim nCol As Integer = cCell.ColumnIndex + 1
                ' Hidden columns are skipped, so Enter lands only on visible cells.
                Do While Not dgv.Columns(nCol).Visible : nCol += 1 : Loop
                dgv.CurrentCell = dgv(nCol, cCell.RowIndex)
            End If
            ' Marking the key handled keeps the grid from also doing its own Enter move on top of
            ' the one made above.
            e.Handled = True
        End If
    End Sub

    Private Sub GridBrowse_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            dgv.Focus()
        End If
    End Sub

    Private Sub txtPatient_KeyPress(ByVal sender As Object, ByVal e As Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            cmdOk.Focus()
        End If
    End Sub

    ''' <summary>
    ''' On Enter with an empty code, masParty is shown as a dialog with ProcedureName "PHELP", and
    ''' the code it leaves in LCode is taken. The code is then looked up in Party_Mas: a match fills
    ''' the code and party name and moves focus on to the OK button, and no match clears the box
    ''' with a message. Escape clears the shared LCode and LName and closes the form.
    ''' </summary>
    Private Sub txtLCode_KeyPress(ByVal sender As Object, ByVal e As Windows.Forms.KeyPressEventArgs) Handles txtLCode.KeyPress
        Try


            If e.KeyChar = Chr(13) Then
                If txtLCode.Text = "" Then
                    FilterCode = "" : ProcedureName = "PHELP"
                    Using box As New masParty
                        box.ShowDialog()
                    End Using
                    txtLCode.Text = LCode
                End If
                ProcedureName = "" : FilterCode = ""
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                CurrCmd = New OleDb.OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Pr_Code", txtLCode.Text)
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    ' The code is written back as stored in Party_Mas, and the name label is
                    ' filled from the same row.
                    CurrDr.Read() : txtLCode.Text = CurrDr("Pr_Code").ToString : lblPartyName.Text = CurrDr("Pr_Name").ToString
                    CurrDr.Close()
                    txtFromDate.Focus()
                Else
                    CurrDr.Close()
                    System.Windows.Forms.MessageBox.Show("No Code Exist") : txtLCode.Clear() : txtLCode.Focus() : Exit Sub
                End If
                cmdOk.Focus()
            End If
            If e.KeyChar = Chr(Keys.Escape) Then LCode = "" : LName = "" : txtLCode.Clear() : lblPartyName.Text = "" : Me.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
