' Records one cash-closing row per date in Cash_Book_Closing, holding a number, a remark, a
' balance and a DR/CR type. The next number comes from the table's highest CashDenoNo. Pressing
' Enter on the number loads that record. Pressing Enter on a date loads that date's record and
' works out a balance for the party code in txtLCode from its Party_mas opening figures and its
' Party_Ledger rows up to that date. Save rewrites the date's row if one exists, or inserts a new
' one, and then resets the form. Each routine opens the shared CurrConn only if it is closed, uses
' CurrCmd and CurrDr, and closes both reader and connection before returning.
Option Explicit On

Imports System.Data.OleDb
Imports System.Drawing.Color

Public Class trnCasshDeno
    Dim Flag As Integer
    Dim xVDate As String
    Dim Pr_Obal As Double
    ''' <summary>
    ''' Running debit and credit totals for GetCashBalance; they are zeroed at the start of each
    ''' call, so values never carry over between dates.
    ''' </summary>
    Dim nDrAmt As Double, nCrAmt As Double
    Dim DebitTotal As Double, CreditTotal As Double
    Dim nBalance As Double
    Dim amtdr As Double, amtcr As Double, ObalDr As Double, ObalCr As Double
    Dim clType As String
    Private Sub trnCasshDeno_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        dtpVoucherDate.Format = DateTimePickerFormat.Custom
        dtpVoucherDate.CustomFormat = "dd/MM/yyyy"
        Call GetVchrNo()
    End Sub
    ''' <summary>
    ''' Gives the next number as Max(CashDenoNo) + 1, padded to six digits: a maximum of 41 yields
    ''' "000042", and an empty table (Max is null, taken as 0) yields "000001".
    ''' </summary>
    Private Sub GetVchrNo()
        Dim xVch As String
        xVch = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")
        Flag = 1
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        CurrCmd = New OleDbCommand("SELECT Max(CashDenoNo) as id from Cash_Book_Closing ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Dim nVno As Integer
        If CurrDr.HasRows Then
            Do While CurrDr.Read()
                nVno = IIf(Not IsDBNull(CurrDr.Item("id")), CurrDr.Item("id"), 0)
                nVno = nVno + 1
            Loop
        End If

        If Not CurrDr.IsClosed Then CurrDr.Close()
        CurrConn.Close()

        Me.txtVoucherNo.Text = nVno
        ' Right("000000" & n, 6) left-pads with zeros; a number over six digits would keep only
        ' its last six.
        Me.txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
    End Sub
    Private Sub ClearFields()
        Me.txtVoucherNo.Clear()
        Me.txtVoucherDate.Clear()
        Me.txtLName.Clear()
        Me.txtLBalance.Clear()
        Me.txtRemark.Clear()
        Flag = 1
        Call GetVchrNo()
    End Sub
    Private Sub txtVoucherNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherNo.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Enter (13) loads the record whose number matches the box; Val turns "000042" into 42,
        ' and text that is not a number becomes 0.
        If KeyAscii = 13 Then
            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If
            CurrCmd = New OleDbCommand("SELECT * FROM Cash_Book_Closing WHERE CashDenoNo=" & Val(Me.txtVoucherNo.Text) & " ", CurrConn)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                Me.txtVoucherDate.Text = Format(CurrDr.Item("CashDt"), "dd/MM/yyyy")
                Me.txtRemark.Text = CurrDr.Item("CashDetail").ToString
                Me.txtOldBal.Text = CurrDr.Item("CashBalance").ToString
                Me.lblOldDrCr.Text = CurrDr.Item("CashType").ToString
            End If

            If Not CurrDr.IsClosed Then CurrDr.Close()
            CurrConn.Close()
            Me.txtVoucherDate.Focus()
        End If
    End Sub
    Private Sub dtpVoucherDate_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtpVoucherDate.ValueChanged
        Me.txtVoucherDate.Text = Format(Me.dtpVoucherDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub txtVoucherDate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherDate.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then


            ConvertDate((txtVoucherDate.Text))
            Me.txtVoucherDate.Text = ReturnDate
            ' The text box takes ReturnDate, but the picker is moved only when xValidDate passes
            ' IsDate; otherwise focus returns to the date box and no lookup or balance runs.
            If IsDate(xValidDate) = True Then
                dtpVoucherDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                Me.txtVoucherDate.Focus()
                Exit Sub
            End If

            Call CheckOldDeno()
            Call GetCashBalance()

            Me.txtRemark.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Fills remark, old balance and old type from the row stored for the picker's date, or blanks
    ''' them when that date has none, so the screen shows whether a save will update or insert.
    ''' </summary>
    Private Sub CheckOldDeno()
        ' The date goes into the query as MM/dd/yyyy text, which DateValue parses inside the SQL.
        xVDate = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        CurrCmd = New OleDbCommand("SELECT * FROM Cash_Book_Closing WHERE CashDt=DateValue('" & xVDate & "') ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            Me.txtVoucherDate.Text = Format(CurrDr.Item("CashDt"), "dd/MM/yyyy")
            Me.txtRemark.Text = CurrDr.Item("CashDetail").ToString
            Me.txtOldBal.Text = CurrDr.Item("CashBalance").ToString
            Me.lblOldDrCr.Text = CurrDr.Item("CashType").ToString
        Else
            Me.txtRemark.Clear()
            Me.txtOldBal.Clear()
            Me.lblOldDrCr.Text = ""
        End If

        If Not CurrDr.IsClosed Then CurrDr.Close()
        CurrConn.Close()

    End Sub

    ''' <summary>
    ''' Enter on the picker skips the text parsing and goes straight to the lookup and balance,
    ''' using the picker's own value.
    ''' </summary>
    Private Sub dtpVoucherDate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles dtpVoucherDate.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            Call CheckOldDeno()
            Call GetCashBalance()
            Me.txtRemark.Focus()
        End If
    End Sub
    Private Sub txtRemark_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRemark.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            Me.cmdSave.Focus()
        End If
    End Sub
    Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click

        Call ClearFields()

        Call GetVchrNo()
        Me.txtVoucherNo.Focus()

    End Sub
    ''' <summary>
    ''' Only moves focus to the remark; whether a save updates or inserts is decided in cmdSave by
    ''' the date alone.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
        Flag = 2
        Me.txtRemark.Focus()
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        ' The number is drawn again as Max + 1 at save time. On an update, the date's existing
        ' record keeps its own number.
        Call GetVchrNo()
        xVDate = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")

        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If

        CurrCmd = New OleDbCommand("SELECT * FROM Cash_Book_Closing WHERE CashDt=DateValue('" & xVDate & "') ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        ' A row already present for the date means update, keyed on CashDt, so each date keeps at
        ' most one closing row written through this form.
        If CurrDr.HasRows Then

            strSQL = "UPDATE Cash_Book_Closing SET CashDt='" & xVDate & "',CashDetail=?,CashBalance=" & Val(Me.txtLBalance.Text) & ",CashType='" & Me.lblBalType.Text & "' WHERE CashDt=DateValue('" & xVDate & "') "
        Else
            strSQL = "INSERT INTO Cash_Book_Closing (CashDenoNo,CashDt,CashDetail,CashBalance,CashType) VALUES (" & txtVoucherNo.Text & ",'" & xVDate & "',?," & Val(Me.txtLBalance.Text) & ",'" & Me.lblBalType.Text & "') "
        End If

        ' The reader must be closed before the next command runs on the same connection.
        If Not CurrDr.IsClosed Then CurrDr.Close()
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        ' OleDb binds "?" markers by position, not by name; each SQL path has a single marker,
        ' CashDetail, so this one value fills it.
        CurrCmd.Parameters.AddWithValue("@CashDetail", txtRemark.Text)
        CurrCmd.ExecuteNonQuery()


        CurrConn.Close()
        MsgBox("VOUCHER SAVED..")
        ' Reuses the Add handler to clear the fields and show the next number for a fresh entry.
        cmdAdd_Click(eventSender, eventArgs)

    End Sub
    ''' <summary>
    ''' Needs txtVoucherDate as dd/MM/yyyy, exactly 10 characters, and a party code in txtLCode; it
    ''' writes the absolute balance into txtLBalance and its side into lblBalType.
    ''' </summary>
    Private Sub GetCashBalance()
        If Len(txtVoucherDate.Text) <> "10" Then
            MsgBox("Enter correct date.")
            Me.txtVoucherDate.Focus()
            Exit Sub
        Else
            Dim xDD As String, xMM As String, xYY As String, zDate As String
            Dim qDate As String
            ' Characters 1–2 are the day, 4–5 the month and 7–10 the year; the string is rebuilt
            ' month-first when SysDateFormate is "A".
            xDD = Mid(Me.txtVoucherDate.Text, 1, 2)
            xMM = Mid(Me.txtVoucherDate.Text, 4, 2)
            xYY = Mid(Me.txtVoucherDate.Text, 7, 4)

            zDate = xDD & "/" & xMM & "/" & xYY
            If SysDateFormate = "A" Then    'US FORMAT
                zDate = xMM & "/" & xDD & "/" & xYY
            End If
            ' Setting the picker can fire its ValueChanged handler, which rewrites txtVoucherDate
            ' in dd/MM/yyyy form.
            dtpVoucherDate.Value = DateValue(zDate)
            FromDate = DateValue(dtpVoucherDate.Value)
            FromDateString = "DateValue('" & FromDate & "')"

            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If
            nBalance = 0
            nDrAmt = 0
            nCrAmt = 0
            amtdr = 0
            amtcr = 0
            clType = "CR"
            CurrCmd = New OleDbCommand("Select * from Party_mas Where  Pr_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", Me.txtLCode.Text)
            CurrDr = CurrCmd.ExecuteReader

            If CurrDr.HasRows Then
                CurrDr.Read()
                ' Only one opening side is taken: a positive debit wins, and the credit is read
                ' only when the debit is not positive.
                If Val(CurrDr.Item("Pr_OBalDr").ToString) > 0 Then
                    nDrAmt = nDrAmt + (Val(CurrDr.Item("Pr_ObalDr").ToString))
                ElseIf Val(CurrDr.Item("Pr_OBalCr").ToString) > 0 Then
                    nCrAmt = nCrAmt + Val(CurrDr.Item("Pr_ObalCr").ToString)
                End If
                nBalance = nDrAmt - nCrAmt
                ' A zero or negative difference is shown as CR with its sign removed, so a zero
                ' balance reads "0 CR".
                If nBalance > 0 Then
                    clType = "DR"
                Else
                    clType = "CR"
                    nBalance = -nBalance
                End If
            End If
            CurrDr.Close()
            ' Takes ledger rows dated on or before the chosen date; the sum does not depend on the
            ' order.
            strSQL = "Select * from Party_Ledger Where Pr_Code=? And Vchrdt <= " & FromDateString & ""
            strSQL = strSQL & " ORDER BY VchrDt,VchrNo"
            CurrCmd = New OleDbCommand(strSQL, CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", txtLCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                Do While CurrDr.Read
                    amtdr = Val(CurrDr.Item("Ld_Amtdr").ToString)
                    amtcr = Val(CurrDr.Item("Ld_Amtcr").ToString)
                    nDrAmt = nDrAmt + amtdr
                    nCrAmt = nCrAmt + amtcr
                Loop
                ' The opening amounts are already in nDrAmt and nCrAmt, so ledger rows add onto
                ' them: opening debit 500 with ledger debits 300 and credits 1000 gives 800 − 1000
                ' = −200, shown as 200 CR.
                nBalance = System.Math.Round(nDrAmt - nCrAmt, 2)


                ' With no ledger rows this block is skipped, and the opening-only balance set
                ' above stands without rounding.
                If nBalance > 0 Then
                    clType = "DR"
                Else
                    clType = "CR"
                    nBalance = -nBalance
                End If
            End If
            If Not CurrDr.IsClosed Then CurrDr.Close()
            CurrConn.Close()
            ' These two values are what cmdSave writes as CashBalance and CashType.
            txtLBalance.Text = nBalance
            lblBalType.Text = clType
        End If
    End Sub
    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click

    End Sub
    Private Sub cmdRefresh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRefresh.Click

    End Sub
    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
End Class
