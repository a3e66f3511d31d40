''' <summary>
''' Works out simple interest on one party's account over a date range. The form opens with the
''' financial-year bounds as the range, and each date text box and its date picker are kept in step.
''' Pressing Enter moves focus from the from-date to the to-date, the party code, the rate and then
''' OK. The OK button reads the party's opening balance and earlier ledger movements from the open
''' OleDb connection to build an opening row, fills the grid with each transaction in range and a
''' running DR/CR balance, and then calls CalculateInterest. That method walks the grid rows in
''' order and sums day-based interest into txtInttAmt.
''' </summary>
Public Class frmInterestCalculator
    ''' <summary>
    ''' Index of the next grid row to write; reset to 0 before each fill so the opening balance
    ''' always lands in row 0.
    ''' </summary>
    Private cRow As Integer
    ''' <summary>
    ''' Holds "DR" or "CR" for the sign of the latest computed balance, while nBalance holds its
    ''' size as a positive number.
    ''' </summary>
    Private clType As String
    Private xOpDrCr As String
    Private nBalance As Double
    ''' <summary>
    ''' Running debit and credit totals: the party's opening amount, then every earlier ledger row,
    ''' then each in-range row, so the balance shown on each row is cumulative.
    ''' </summary>
    Private nDrAmt As Double
    Private nCrAmt As Double
    Private amtdr As Double
    Private amtcr As Double
    ''' <summary>
    ''' Kept as a copy of the balance and side taken from the party master alone, before earlier
    ''' ledger rows are added.
    ''' </summary>
    Private xOpBal As Double
    ''' <summary>
    ''' Scratch parts of a dd/MM/yyyy string (day, month, year) and the date string rebuilt from
    ''' them, reused by each date conversion in the form.
    ''' </summary>
    Private d1 As String
    Private d2 As String
    Private d3 As String
    Private NewDt As String

    ''' <summary>
    ''' The form is centred when ScreenResOK is set; otherwise it scrolls and sizes itself to fit
    ''' its contents.
    ''' </summary>
    Private Sub frmInterestCalculator_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If ScreenResOK = True Then
            Call Center_Form()
        Else
            AutoScroll = True
            AutoSize = True
            AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If

        Me.txtFromDate.Text = Format(FinStart, "dd/MM/yyyy")
        Me.txtToDate.Text = Format(FinEnd, "dd/MM/yyyy")

        ' The text is split by fixed position, so it must be exactly dd/MM/yyyy. When
        ' SysDateFormate is "A" the parts are rebuilt as month/day/year before DateValue parses
        ' them.
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        Me.dtpFromDate.Value = DateValue(NewDt)

        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        Me.dtpToDate.Value = DateValue(NewDt)
    End Sub

    Public Sub Center_Form()
        Dim screenWidth As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' The usable height is cut by 15 percent before centring. For example, a 1920 by 1040
        ' working area gives a height of 884, so an 800 by 600 panel is placed at left 560 and top
        ' 142.
        Dim screenHeight As Integer = (Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15))

        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Panel1.Left = (screenWidth - Panel1.Width) / 2
        Panel1.Top = (screenHeight - Panel1.Height) / 2
    End Sub

    ''' <summary>
    ''' Any change in the picker rewrites the text box, which is the copy that the OK button and the
    ''' interest pass read back.
    ''' </summary>
    Private Sub dtpFromDate_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpFromDate.ValueChanged
        txtFromDate.Text = Format(Me.dtpFromDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub dtpToDate_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format(Me.dtpToDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub txtFromDate_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ' ConvertDate sets the shared ReturnDate and xValidDate. The text box takes ReturnDate
            ' even when the date then fails, and focus stays on the box until it passes.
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

    Private Sub txtToDate_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtToDate.KeyPress
        If e.KeyChar = Chr(13) Then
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
            txtLCode.Focus()
        End If
    End Sub

    Private Sub txtLCode_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtLCode.KeyPress
        If (e.KeyChar = Chr(13)) Then
            ' An empty code opens the party picker. The shared ProcedureName and FilterCode tell
            ' it what to list, and CASH or BANK reports limit it to code 001 or 002. LCode returns
            ' the choice.
            If Me.txtLCode.Text = "" Then
                FilterCode = ""
                If ReportType = "CASH" Then
                    FilterCode = "001"
                End If
                If ReportType = "BANK" Then
                    FilterCode = "002"
                End If
                ProcedureName = "PHELP"
                Using ShowPHELP As New masParty
                    ShowPHELP.ShowDialog()
                End Using
                Me.txtLCode.Text = LCode
            End If
            ' Cleared so later dialogs don't reuse this filter. The code is then checked against
            ' Party_Mas whether it was typed or picked.
            ProcedureName = ""
            FilterCode = ""
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDb.OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", txtLCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                txtLCode.Text = CurrDr.Item("Pr_Code").ToString
                txtLName.Text = CurrDr.Item("Pr_Name").ToString
                txtInttRate.Focus()
            Else
                MessageBox.Show("No Code Exist")
                txtLCode.Clear()
                txtLCode.Focus()
            End If
            CurrDr.Close()
        Else

        End If
    End Sub

    Private Sub txtInttRate_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtInttRate.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdOk.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Requires a positive rate and two 10-character dates. It then resets the grid and running
    ''' totals and writes row 0 as the opening balance. Each in-range ledger row follows, and the
    ''' interest pass runs last.
    ''' </summary>
    Private Sub cmdOk_Click(sender As System.Object, e As System.EventArgs) Handles cmdOk.Click
        If Val(txtInttRate.Text) <= 0 Then
            MsgBox("Please enter the interest rate...")
            txtInttRate.Focus()
            Exit Sub
        End If

        txtInttAmt.Text = 0
        Dim TotDrAmt As Double = 0
        Dim TotCrAmt As Double = 0
        Dim cName As String = ""
        Dim cAddr As String = ""
        Dim clCode As String = ""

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


        ' The date is put straight into the SQL text. For SQL or SQLEXPRESS it is a quoted
        ' MM/dd/yyyy literal; for other database types it is wrapped in a DateValue() call.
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
        Try
            dgv.Rows.Clear()
            cRow = 0
            nBalance = 0
            nDrAmt = 0
            nCrAmt = 0
            amtdr = 0
            amtcr = 0

            ' The party master gives the opening amount. A positive debit opening is taken first;
            ' the credit opening is used only when there is no debit.
            CurrCmd = New OleDb.OleDbCommand("Select * from Party_mas Where  Pr_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", txtLCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                cAddr = Replace(CurrDr("Pr_Address").ToString, "'", "''")
                cName = Replace(CurrDr("City_Name").ToString, "'", "''")
                If Val(CurrDr.Item("Pr_OBalDr").ToString) > 0 Then
                    nDrAmt = nDrAmt + Val(CurrDr.Item("Pr_ObalDr").ToString)
                ElseIf Val(CurrDr.Item("Pr_OBalCr").ToString) > 0 Then
                    nCrAmt = nCrAmt + Val(CurrDr.Item("Pr_ObalCr").ToString)
                End If
                ' The sign becomes DR or CR with a positive size. A zero balance counts as CR. For
                ' example, a debit opening of 500 with a credit of 0 gives DR 500.
                nBalance = nDrAmt - nCrAmt
                If nBalance > 0 Then
                    clType = "DR"
                Else
                    clType = "CR"
                    nBalance = 0 - nBalance
                End If
            End If
            CurrDr.Close()
            xOpBal = nBalance
            xOpDrCr = clType

            ' Ledger rows dated before the from-date are not shown. They only move the opening
            ' balance. For example, DR 500 plus earlier debits of 200 and credits of 900 gives 700
            ' minus 900, shown as CR 200.
            strSQL = "Select * from Party_Ledger Where Pr_Code=? And Vchrdt < " & FromDateString & ""
            strSQL = strSQL & " ORDER BY VchrDt,VchrNo"
            CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
            CurrCmd.Parameters.AddWithValue("?", txtLCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                Do While CurrDr.Read
                    amtdr = Val(CurrDr.Item("Ld_Amtdr").ToString)
                    amtcr = Val(CurrDr.Item("Ld_Amtcr").ToString)
                    nDrAmt = nDrAmt + amtdr
                    nCrAmt = nCrAmt + amtcr
                Loop
                nBalance = Math.Round(nDrAmt - nCrAmt, 2)
                If nBalance > 0 Then
                    clType = "DR"
                Else
                    clType = "CR"
                    nBalance = 0 - nBalance
                End If
            End If
            ' Row 0 has no date, number or amounts, only the label, balance and side, which
            ' CalculateInterest reads as its starting balance.
            dgv.Rows.Add()
            dgv.Item(2, cRow).Value = "OPENING BALANCE"
            dgv.Item(5, cRow).Value = nBalance.ToString
            dgv.Item(6, cRow).Value = clType
            cRow = cRow + 1

            CurrDr.Close()
            ' The range includes both end dates, and the rows are sorted by date, voucher number
            ' and serial number. The interest pass depends on this date order.
            strSQL = "Select * from Party_Ledger Where Pr_Code=? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ")"
            strSQL = strSQL & " ORDER BY VchrDt,VchrNo,Sr_No"
            CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
            CurrCmd.Parameters.AddWithValue("?", txtLCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                Do While CurrDr.Read
                    dgv.Rows.Add()
                    amtdr = Val(CurrDr.Item("Ld_Amtdr").ToString)
                    amtcr = Val(CurrDr.Item("Ld_Amtcr").ToString)
                    TotDrAmt = TotDrAmt + amtdr
                    TotCrAmt = TotCrAmt + amtcr
                    nDrAmt = nDrAmt + amtdr
                    nCrAmt = nCrAmt + amtcr
                    ' The running balance is rounded to 2 places after every row, so each grid row
                    ' shows the cumulative position up to and including that voucher.
                    nBalance = Math.Round(nDrAmt - nCrAmt, 2)
                    If nBalance > 0 Then
                        clType = "DR"
                    Else
                        clType = "CR"
                        nBalance = 0 - nBalance
                    End If
                    dgv.Item(0, cRow).Value = Format(CurrDr.Item("Vchrdt"), "dd/MM/yyyy")
                    dgv.Item(1, cRow).Value = CurrDr.Item("Vchrno").ToString
                    dgv.Item(2, cRow).Value = CurrDr.Item("Vtype").ToString
                    dgv.Item(3, cRow).Value = Format(amtdr, "0.00")
                    dgv.Item(4, cRow).Value = Format(amtcr, "0.00")
                    dgv.Item(5, cRow).Value = Format(nBalance, "0.00")
                    dgv.Item(6, cRow).Value = clType
                    cRow = cRow + 1
                Loop
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            If CurrDr IsNot Nothing AndAlso Not CurrDr.IsClosed Then CurrDr.Close()
        End Try
        ' This runs even when the fill above failed with a message, so it then works on whatever
        ' rows reached the grid.
        Call CalculateInterest()
    End Sub

    ''' <summary>
    ''' Repeats the date checks and reparses both text boxes into the shared FromDate and ToDate. It
    ''' starts from the row 0 balance and walks rows 1 onward in date order. Interest is added for
    ''' the days between each new date and the last one, and then the row's debit is taken from the
    ''' balance and its credit added.
    ''' </summary>
    Private Sub CalculateInterest()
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
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        FromDate = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            FromDate = d2 & "/" & d1 & "/" & d3
        End If
        dtpFromDate.Value = DateValue(FromDate)

        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        ToDate = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            ToDate = d2 & "/" & d1 & "/" & d3
        End If
        dtpToDate.Value = DateValue(ToDate)

        '----------------Interest Calculation----------------------'
        Dim i, j As Integer
        Dim mDate, MDate1, FDate, EDate As Date
        Dim ToallowDays As Double
        Dim suggest As Boolean
        Dim newInterest, DrAmt, CrAmt, AmtInterest, Accumulate, nOpening, ExistOpening, d_Days As Double
        Dim sdDate As String
        Dim strDrCr As String
        Dim xIntRate, xDaysRate As Double

        xIntRate = Math.Round(Val(txtInttRate.Text) / 36500, 8)
        FDate = FromDate
        EDate = ToDate
        mDate = FromDate
        Accumulate = 0
        ExistOpening = 0
        suggest = False

        ' The opening figure in column 5 is always stored as a positive number, so interest starts
        ' from it whichever side it is on.
        nOpening = Val(dgv.Item(5, 0).Value)
        strDrCr = dgv.Item(6, 0).Value
        If strDrCr = "Dr" Then
            ExistOpening = Math.Round(nOpening, 2)
        Else
            ExistOpening = Math.Round(-nOpening, 2)
        End If

        ' Holds the grid row count, so the test i = j - 1 below marks the last row.
        j = dgv.RowCount

        Dim dateString As String
        For i = 1 To dgv.RowCount - 1
            dateString = dgv.Item(0, i).Value
            ' A row with no date is treated as dated on the to-date. If its text still fails to
            ' parse, the catch below also falls back to the to-date.
            If dateString = "" Then
                dateString = txtToDate.Text
            End If

            d1 = Mid(dateString, 1, 2)
            d2 = Mid(dateString, 4, 2)
            d3 = Mid(dateString, 7, 4)
            NewDt = d1 & "/" & d2 & "/" & d3
            If SysDateFormate = "A" Then
                NewDt = d2 & "/" & d1 & "/" & d3
            End If
            Try
                MDate1 = DateValue(NewDt)
            Catch ex As Exception
                MDate1 = EDate
            End Try

            DrAmt = Val(dgv.Item(3, i).Value)
            CrAmt = Val(dgv.Item(4, i).Value)

            ' Interest accrues only when the date moves on. Later rows with the same date as the
            ' previous accrual add no interest but still change the balance.
            If mDate <> MDate1 Then
                newInterest = 0
                ' Interest is added only while the running figure is above zero. Periods where it
                ' is zero or below add nothing, but the date still moves on.
                If nOpening > 0 Then
                    d_Days = DateDiff(DateInterval.Day, mDate, MDate1)
                    ToallowDays = d_Days
                    ' The last row, or a row dated on the to-date, adds one day, so the to-date
                    ' itself earns interest.
                    If i = j - 1 Or MDate1 = EDate Then
                        ToallowDays = ToallowDays + 1
                    End If
                    ' The rate is a yearly percentage spread over 365 days. For example, 10000 at
                    ' 12 percent gives 1200 a year, or about 3.2877 a day. Thirty days add 98.63,
                    ' or 101.92 when a day is added for the to-date.
                    AmtInterest = nOpening * Val(txtInttRate.Text) / 100
                    xDaysRate = AmtInterest / 365
                    newInterest = xDaysRate * ToallowDays
                End If

                ' The total is rounded after each period, so it gathers rounded steps rather than
                ' being rounded once at the end.
                Accumulate = Math.Round(Accumulate + newInterest, 2)
                mDate = MDate1

                ' Reaching the to-date stops the walk at once. Any further rows on the same date
                ' never change the balance or the interest.
                If MDate1 = EDate Then
                    GoTo Display_Amount
                End If
            End If
            ' Runs after the accrual for this row's date, so each period earns interest on the
            ' balance as it stood before the row's own movement.
            nOpening = nOpening - DrAmt + CrAmt
        Next
Display_Amount:
        ' Shows the rounded total, whether the walk ran out of rows or stopped at the to-date.
        txtInttAmt.Text = Accumulate
    End Sub

    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
End Class
