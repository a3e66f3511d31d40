' Shows fine-metal movements from Cons_Party vouchers over a date range as a running ledger, with
' a valuation of the closing balance. Load fills the date boxes with FinStart and today, and each
' date text box is kept in step with its date picker through the KeyPress and ValueChanged
' handlers. cmdOk_Click checks both dates and builds date literals that suit the database type. It
' then reads the vouchers in date order and adds one grid row per purchase or sale with a running
' balance, ending with a yellow total row. The balance left in tSilverBal after a run is what
' txtSilverRate_KeyPress values, so the rate only gives a meaningful figure after cmdOk has run.
Imports System.Data.OleDb

Public Class rptProfitFineSilverWise
    ''' <summary>
    ''' Shared scratch values for splitting dd/MM/yyyy text into parts, used by both Load and
    ''' cmdOk_Click.
    ''' </summary>
    Dim d1, d2, d3, NewDt As String
    Dim cRow As Integer
    Dim rName As String
    Dim cvType As String

    ''' <summary>
    ''' Running totals that cmdOk_Click resets on each run; tSilverBal keeps the last closing
    ''' balance for the valuation box.
    ''' </summary>
    Dim tSilverRecd As Double
    Dim tSilverIss As Double
    Dim tSilverBal As Double
    ''' <summary>
    ''' Index of the next grid row to fill; it matches the row count because the grid is cleared
    ''' before filling.
    ''' </summary>
    Dim i As Integer

    Private Sub rptProfitFineSilverWise_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' When ScreenResOK is set, the form is maximized and its panel centered; otherwise the
        ' form scrolls and resizes to fit its content.
        If ScreenResOK = True Then
            Me.Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        cRow = 0

        rName = ReportName
        cvType = VchrType

        txtFromDate.Text = Format(FinStart, "dd/MM/yyyy")
        txtToDate.Text = Format(Now, "dd/MM/yyyy")

        dgv.Font = New Drawing.Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point)
        If rName = "SALE REPORT" Then
            FrmLabel.Text = "SALE REPORT"
            FrmLabel.Location = New Point(270, 8)
            txtLCode.Visible = False
            lblPartyName.Visible = False
        End If
     
        ' The day, month and year are cut out by fixed positions. When SysDateFormate is "A", day
        ' and month are swapped so that DateValue reads the text month-first.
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
        txtFromDate.Focus()
        txtFromDate.SelectAll()

    End Sub
    Sub Center_Form()
        Dim ScreenWidth As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' The usable height is reduced by 17% before centering; a 1000 px working area gives 830
        ' px.
        Dim ScreenHeight As Integer = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.17)
        Me.WindowState = FormWindowState.Maximized
        Panel1.Left = (ScreenWidth - Panel1.Width) / 2
        Panel1.Top = (ScreenHeight - Panel1.Height) / 2
    End Sub
    Private Sub Clear()
        txtLCode.Clear()
        lblPartyName.Text = ""
        txtFromDate.Clear()
        txtToDate.Clear()
    End Sub

    Private Sub txtFromDate_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromDate.KeyPress
        ' On Enter, ConvertDate runs first, then its ReturnDate and xValidDate results are read. A
        ' bad date keeps focus here, and a good one moves focus to the To date.
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtFromDate.Text)
            txtFromDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpFromDate.Value = CDate(xValidDate)
            Else
                MsgBox("Eh? Error in date.")
                txtFromDate.Focus()
                Exit Sub
            End If
            txtToDate.Focus()
        End If
    End Sub

    Private Sub txtToDate_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtToDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtToDate.Text)
            txtToDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpToDate.Value = CDate(xValidDate)
            Else
                MsgBox("Eh? Error in date.")
                txtToDate.Focus()
                Exit Sub
            End If
            cmdOk.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Setting a picker, whether from Load, cmdOk or a KeyPress handler, fires this handler, which
    ''' rewrites the text box as dd/MM/yyyy so both stay in step.
    ''' </summary>
    Private Sub dtpFromDate_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpFromDate.ValueChanged
        txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub dtpToDate_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub cmdOk_Click(sender As System.Object, e As System.EventArgs) Handles cmdOk.Click
        Dim PurWt As Double
        Dim SaleLessWt As Double
        Dim SaleWT As Double
        Dim FineMettal As Double
        Dim NetMetalTunch As Double

        ' Only the length is checked here. Any 10-character text passes and is checked as a date
        ' below.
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
        ' A ten-character text that is not a real date, such as day 31 of a 30-day month, is
        ' rejected here before it reaches the picker.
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


        ' SQL Server receives quoted month-first literals, while any other engine receives the
        ' date wrapped in a DateValue() call. These shared FromDate, ToDate and dFromDate/dToDate
        ' values are also set for other code to read.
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


        ' The grid, the totals and the row index are all reset so that a repeated run starts again
        ' from row 0 with a zero balance.
        dgv.Rows.Clear()

        tSilverRecd = 0
        tSilverIss = 0
        tSilverBal = 0

        i = 0


        '--- Cons_Party


        strSQL = "Select VType,VchrNo,VchrDt,Pr_Name,NetFineMetal,CNo FROM Cons_Party WHERE (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") and Cn_Canc<>'Y' ORDER by Vchrdt,VchrNo"
        ' The query skips cancelled vouchers and orders rows by date, then voucher number, so the
        ' running balance follows the voucher order. The connection is opened only if closed and
        ' is closed after the reader.
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            cvType = CurrDr.Item("Vtype").ToString()
            ' Voucher types other than the two handled here add no row and do not change the
            ' totals.
            If cvType = "KACHHI PURCHASE" Then
                dgv.Rows.Add()
                dgv.Item(0, i).Value = Format(CurrDr.Item("VchrDt"), "dd/MM/yyyy")
                dgv.Item(1, i).Value = CurrDr.Item("VchrNo")
                dgv.Item(2, i).Value = CurrDr.Item("Pr_Name")
                ' Val turns non-numeric text into 0, and each step is rounded to 4 decimals. For
                ' example, a balance of 10.5 plus a purchase of 2.25 gives 12.75.
                dgv.Item(3, i).Value = System.Math.Round(Val(CurrDr.Item("NetFineMetal").ToString()), 4)
                tSilverRecd = System.Math.Round(tSilverRecd + Val(CurrDr.Item("NetFineMetal").ToString()), 4)
                tSilverBal = System.Math.Round(tSilverBal + Val(CurrDr.Item("NetFineMetal").ToString()), 4)
                dgv.Item(5, i).Value = System.Math.Round(tSilverBal, 4)
                i = i + 1
            End If


            ' A sale fills only the issued column and subtracts from the balance, so the balance
            ' can go negative; 12.75 minus 3 gives 9.75.
            If cvType = "KACHHI SALE" Then
                dgv.Rows.Add()
                dgv.Item(0, i).Value = Format(CurrDr.Item("VchrDt"), "dd/MM/yyyy")
                dgv.Item(1, i).Value = CurrDr.Item("VchrNo")
                dgv.Item(2, i).Value = CurrDr.Item("Pr_Name")
                
                dgv.Item(4, i).Value = System.Math.Round(Val(CurrDr.Item("NetFineMetal").ToString()), 4)
                tSilverIss = System.Math.Round(tSilverIss + Val(CurrDr.Item("NetFineMetal").ToString()), 4)
                tSilverBal = System.Math.Round(tSilverBal - Val(CurrDr.Item("NetFineMetal").ToString()), 4)
                dgv.Item(5, i).Value = System.Math.Round(tSilverBal, 4)
                i = i + 1
            End If

        Loop
        CurrDr.Close()
        CurrConn.Close()


        ' The total row goes at index i, after the last voucher row, and shows received and issued
        ' totals but no balance.
        dgv.Rows.Add()

        dgv.Item(2, i).Value = "Total"
        dgv.Item(3, i).Value = System.Math.Round(tSilverRecd, 4)
        dgv.Item(4, i).Value = System.Math.Round(tSilverIss, 4)

        dgv.Rows(i).DefaultCellStyle.BackColor = Color.Yellow


        dgv.Focus()

    End Sub

    Private Sub btxExcel_Click(sender As System.Object, e As System.EventArgs) Handles btxExcel.Click
        ExportExcel(dgv)
    End Sub

    Private Sub cmdPrintRep_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrintRep.Click

    End Sub

    Private Sub dgv_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick

    End Sub

    Private Sub dgv_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dgv.KeyPress

    End Sub

    Private Sub txtSilverRate_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSilverRate.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Rate times the closing balance is rounded to a whole number. Math.Round rounds
            ' halves to even, so 70 × 12.75 = 892.5 gives 892. Before any run the balance is 0, so
            ' the value is 0.
            txtSilverValue.Text = System.Math.Round(Val(txtSilverRate.Text) * tSilverBal, 0)
        End If
    End Sub

    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    
End Class
