' Shows one party's ledger for a date range as grid rows, each carrying a running silver figure
' and a running money balance. Load and Refresh put the financial-year start and today's date into
' the date boxes and copy them into the pickers. The key handlers then lead the user from party
' code to from-date to to-date to OK. cmdOk_Click checks the inputs and builds database-specific
' date literals into the shared FromDateString and ToDateString. LedgerDetail then reads the
' party's opening figures from Party_Mas, followed by its Consolidate_Trn rows, using the shared
' CurrConn, CurrCmd and CurrDr.
Imports System.Data.OleDb

Public Class rptKPLedger
    ''' <summary>
    ''' d1, d2, d3 and NewDt are scratch values for re-ordering date text. CurrentRow is the index
    ''' of the next grid row that LedgerDetail writes.
    ''' </summary>
    Dim CurrentRow As Integer, d1 As String, d2 As String, d3 As String, NewDt As String
    Dim FromDate As String, ToDate As String, BillDate As String, clType As String, nD As Date, Pr_Obal As Double, nDrAmt As Double
    Dim nCrAmt As Double, DebitTotal As Double, CreditTotal As Double, nBalance As Double, amtdr As Double, amtcr As Double
    Dim ObalDr As Double, ObalCr As Double
    Dim xCq As String, xChecked As String, cRow As Integer
    Private Sub rptKPLedger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When ScreenResOK is set, the form is maximised and its panel centred; otherwise the form
        ' sizes to its content and scrolls.
        If ScreenResOK = True Then
            Call Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = AutoSizeMode.GrowAndShrink
        End If
        ' LCode and LName are shared values, so a party chosen earlier arrives already filled in.
        txtLcode.Text = LCode
        LblPrName.Text = LName

        dtpFromDate.Enabled = False
        txtFromDate.Text = Format(FinStart, "dd/MM/yyyy")
        txtToDate.Text = Format(Now, "dd/MM/yyyy")

        Grid.Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point)

        ' The text is dd/MM/yyyy, so Mid takes characters 1-2, 4-5 and 7-10. Under SysDateFormate
        ' "A", day and month swap before DateValue: "05/04/2024" becomes "04/05/2024".
        d1 = Mid(txtFromDate.Text, 1, 2) ' date
        d2 = Mid(txtFromDate.Text, 4, 2) ' month
        d3 = Mid(txtFromDate.Text, 7, 4) ' year
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        ' If the value changes, setting the picker raises dtpFromDate_ValueChanged, which writes
        ' the date back into txtFromDate as dd/MM/yyyy.
        dtpFromDate.Value = DateValue(NewDt)

        d1 = Mid(txtToDate.Text, 1, 2) ' date
        d2 = Mid(txtToDate.Text, 4, 2) ' month
        d3 = Mid(txtToDate.Text, 7, 4) ' year
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpToDate.Value = DateValue(NewDt)

        ' For any ReportType other than CASH or BANK, lblHeader keeps its existing text.
        If ReportType = "CASH" Then
            lblHeader.Text = "CASH BOOK"
        End If

        If ReportType = "BANK" Then
            lblHeader.Text = "BANK BOOK"
        End If

        txtLcode.Focus()

    End Sub
    ''' <summary>
    ''' Resets the party code, name, both date boxes and the grid, but leaves the pickers as they
    ''' are.
    ''' </summary>
    Private Sub Clear()
        txtLcode.Clear()
        LblPrName.Text = ""
        txtFromDate.Clear()
        txtToDate.Clear()
        Grid.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Centres Panel1 across the full working-area width and within the top 85% of its height.
    ''' Example: with a 1920x1040 area, y = 1040 - 156 = 884, so an 800x600 panel gets Left 560 and
    ''' Top 142.
    ''' </summary>
    Public Sub Center_Form()
        Dim x, y As Integer
        x = Screen.PrimaryScreen.WorkingArea.Size.Width
        y = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)
        Me.WindowState = FormWindowState.Maximized
        Panel1.Left = (x - Panel1.Width) / 2
        Panel1.Top = (y - Panel1.Height) / 2
    End Sub

    ''' <summary>
    ''' On Enter with an empty code, opens the masParty dialog with ProcedureName "PHELP" and then
    ''' takes the chosen code from the shared LCode. The code is then checked against Party_Mas
    ''' before focus moves on.
    ''' </summary>
    Private Sub txtLcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLcode.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                If txtLcode.Text = "" Then
                    ' FilterCode and ProcedureName are shared settings for the dialog, so they are
                    ' cleared again after it closes.
                    FilterCode = ""
                    ProcedureName = "PHELP"
                    Using f As New masParty
                        f.ShowDialog()
                    End Using
                    txtLcode.Text = LCode
                End If
                ProcedureName = ""
                FilterCode = ""
                ' The connection is shared, so it is opened only when it is found closed.
                If CurrConn.State = ConnectionState.Closed Then
                    CurrConn.Open()
                End If
                CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", txtLcode.Text)

                CurrDr = CurrCmd.ExecuteReader()

                ' A code that is not found clears the box and exits, so focus never reaches the
                ' date fields.
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    txtLcode.Text = CurrDr("Pr_Code").ToString
                    LblPrName.Text = CurrDr("Pr_Name").ToString
                    txtFromDate.Focus()
                Else
                    MessageBox.Show("No Code Exist")
                    txtLcode.Clear()
                    txtLcode.Focus()
                    Exit Sub
                End If
                txtFromDate.Focus()
                txtFromDate.SelectAll()
            End If
            ' Escape also clears the shared LCode and LName, so the next opening of this form
            ' starts empty.
            If e.KeyChar = Chr(27) Then
                LCode = ""
                LName = ""
                txtLcode.Clear()
                LblPrName.Text = ""
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same date setup as Load: financial-year start and today's date, copied into the
    ''' pickers. The party name label is left as it was.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        txtLcode.Clear()
        txtFromDate.Clear()
        txtToDate.Clear()
        Grid.Rows.Clear()

        txtLcode.Focus()
        txtFromDate.Text = Format(FinStart, "dd/MM/yyyy")
        txtToDate.Text = Format(Now, "dd/MM/yyyy")

        d1 = Mid(txtFromDate.Text, 1, 2)        ' date
        d2 = Mid(txtFromDate.Text, 4, 2)        ' month
        d3 = Mid(txtFromDate.Text, 7, 4)        ' year
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpFromDate.Value = DateValue(NewDt)

        d1 = Mid(txtToDate.Text, 1, 2)          ' date
        d2 = Mid(txtToDate.Text, 4, 2)          ' month
        d3 = Mid(txtToDate.Text, 7, 4)          ' year
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpToDate.Value = DateValue(NewDt)
    End Sub
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If txtLcode.Text = "" Then
            MsgBox("Select Party")
            txtLcode.Focus()
            Exit Sub
        End If
        ' Each date must be exactly ten characters long, the length of dd/MM/yyyy.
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
        ' Re-parses the text boxes into the pickers so that typed dates win over any earlier
        ' picker value.
        d1 = Mid(txtFromDate.Text, 1, 2)        ' date
        d2 = Mid(txtFromDate.Text, 4, 2)        ' month
        d3 = Mid(txtFromDate.Text, 7, 4)        ' year
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpFromDate.Value = DateValue(NewDt)

        d1 = Mid(txtToDate.Text, 1, 2)          ' date
        d2 = Mid(txtToDate.Text, 4, 2)          ' month
        d3 = Mid(txtToDate.Text, 7, 4)          ' year
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpToDate.Value = DateValue(NewDt)


        ' For SQL and SQLEXPRESS, dates become quoted MM/dd/yyyy literals; 5 April 2024 gives
        ' '04/05/2024'. Otherwise the Date is turned into text in the current culture and wrapped
        ' in DateValue('...') for the database to evaluate.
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

        ' These shared values and BillLedger are set before the ledger is built.
        dFromDate = dtpFromDate.Value
        dToDate = dtpToDate.Value
        BillLedger = False
        Call LedgerDetail()

        Grid.Focus()
    End Sub

    ''' <summary>
    ''' Builds the grid: first an opening row, then one row per transaction. Two running totals are
    ''' carried down the rows: silver in column 7 and money in column 8. It depends on cmdOk_Click
    ''' having set FromDateString and ToDateString.
    ''' </summary>
    Private Sub LedgerDetail()
        Dim CurrentBalance As Double = 0, CurrentOpening As Double = 0
        Dim acGrpCode As String
        Dim nOpeningSilver As Double, nSilverOpening As Double
        Dim vType As String
        Dim DrOpeningbalance As Double, CrOpeningbalance As Double
        Dim Address As String, CityName As String = "", vType1 As String, chalan_no As String = ""
        Address = ""
        vType1 = ""
        acGrpCode = ""

        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        Try
            Grid.Rows.Clear()
            CurrentRow = 0
            ' Totals are reset because the ledger can be rebuilt many times while the form stays
            ' open.
            nBalance = 0 : nDrAmt = 0 : nCrAmt = 0 : amtdr = 0 : amtcr = 0
            'opening Balance details.
            CurrCmd = New OleDbCommand("Select * from Party_mas Where  Pr_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", txtLcode.Text)
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows Then
                CurrDr.Read()
                Address = Replace(CurrDr("Pr_Address").ToString(), "'", "''")
                CityName = Replace(CurrDr("City_Name").ToString(), "'", "''")
                acGrpCode = CurrDr("Grp_Code").ToString

                ' Opening money is Dr minus Cr, made positive, with the side kept in clType.
                ' Example: Dr 500 and Cr 800 give -300, so clType is "CR" and nBalance is 300. A
                ' zero result is also marked "CR". If the party is missing, both openings stay 0.
                DrOpeningbalance = Val(CurrDr("Pr_OBalDrK").ToString)
                CrOpeningbalance = Val(CurrDr("Pr_OBalCrK").ToString)
                nDrAmt = nDrAmt + DrOpeningbalance
                nCrAmt = nCrAmt + CrOpeningbalance
                nOpeningSilver = Val(CurrDr("Pr_SilverOpenK").ToString)
                nBalance = nDrAmt - nCrAmt
                If nBalance > 0 Then
                    clType = "DR"
                Else
                    clType = "CR"
                    nBalance = -nBalance
                End If
            End If
            CurrDr.Close()
            nSilverOpening = nOpeningSilver
            ' The opening row is always added, even when the party row was not found.
            Grid.Rows.Add()
            Grid.Item(2, CurrentRow).Value = "OPENING BALANCE"
            Grid.Item(7, CurrentRow).Value = nSilverOpening.ToString
            Grid.Item(8, CurrentRow).Value = nBalance.ToString
            CurrentRow = CurrentRow + 1
            ' The party code is passed as a parameter, while the dates are joined into the SQL
            ' text. Cancelled rows (Cn_Canc 'Y') are left out. Ordering by date and then voucher
            ' number keeps the running totals in sequence.
            strSQL = "Select * from Consolidate_Trn Where Pr_Code=? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y'"
            strSQL = strSQL & " ORDER BY VchrDt,VchrNo"
            CurrCmd = New OleDbCommand(strSQL, CurrConn)
            CurrCmd.Parameters.AddWithValue("?", txtLcode.Text)
            CurrDr = CurrCmd.ExecuteReader()
            While CurrDr.Read()
                vType = CurrDr("Vtype").ToString
                Grid.Rows.Add()
                Grid.Item(0, CurrentRow).Value = Format((CurrDr("Vchrdt")), "dd/MM/yyyy")
                Grid.Item(1, CurrentRow).Value = CurrDr("Vchrno").ToString

                ' Each voucher type fills its own Dr or Cr pair. Dr amounts add to both
                ' balances; Cr amounts take off from both. Any other Vtype still gets a
                ' row, with a blank type and unchanged balances.
                If vType = "KACHHI SALE" Then
                    ' Sale silver and money go in columns 3 and 4. Example: nBalance 300 plus a
                    ' sale Cn_Net of 1000 gives 1300.
                    Grid.Item(2, CurrentRow).Value = "SALE INVOICE"
                    Grid.Item(3, CurrentRow).Value = Val(CurrDr("AdjNetFineSilverforBhav").ToString)
                    Grid.Item(4, CurrentRow).Value = Val(CurrDr("Cn_Net").ToString)
                    nSilverOpening = nSilverOpening + Val(CurrDr("AdjNetFineSilverforBhav").ToString)
                    nBalance = nBalance + Val(CurrDr("Cn_Net").ToString)
                End If

                If vType = "CASH RECD KACHHI" Then
                    ' Received silver and money go in columns 5 and 6. Example: nBalance 1300
                    ' minus 1500 gives -200.
                    Grid.Item(2, CurrentRow).Value = "CASH REVCEIVED"
                    Grid.Item(5, CurrentRow).Value = Val(CurrDr("FineSilverAdjusted").ToString)
                    Grid.Item(6, CurrentRow).Value = Val(CurrDr("Cn_Net").ToString)
                    nSilverOpening = nSilverOpening - Val(CurrDr("FineSilverAdjusted").ToString)
                    nBalance = nBalance - Val(CurrDr("Cn_Net").ToString)
                End If

                If vType = "KACHHI PURCHASE" Then
                    Grid.Item(2, CurrentRow).Value = "PURCHASE INVOICE"
                    ' Purchases use the same columns 5 and 6 as cash received and take off from
                    ' both totals.
                    Grid.Item(5, CurrentRow).Value = Val(CurrDr("AdjNetFineSilverforBhav").ToString)
                    Grid.Item(6, CurrentRow).Value = Val(CurrDr("Cn_Net").ToString)
                    nSilverOpening = nSilverOpening - Val(CurrDr("AdjNetFineSilverforBhav").ToString)
                    nBalance = nBalance - Val(CurrDr("Cn_Net").ToString)
                End If

                If vType = "CASH PAY KACHHI" Then
                    Grid.Item(2, CurrentRow).Value = "CASH PAYMENT"
                    ' Cash payments use columns 3 and 4, like sales, and add to both totals.
                    Grid.Item(3, CurrentRow).Value = Val(CurrDr("FineSilverAdjusted").ToString)
                    Grid.Item(4, CurrentRow).Value = Val(CurrDr("Cn_Net").ToString)
                    nSilverOpening = nSilverOpening + Val(CurrDr("FineSilverAdjusted").ToString)
                    nBalance = nBalance + Val(CurrDr("Cn_Net").ToString)
                End If

                Grid.Item(7, CurrentRow).Value = nSilverOpening.ToString
                ' A zero or negative balance shows as "0", but nBalance keeps its real value, so
                ' later rows go on from it. Example: -200 shows "0", and a later sale of 500 shows
                ' 300.
                If nBalance > 0 Then
                    Grid.Item(8, CurrentRow).Value = nBalance.ToString
                Else
                    Grid.Item(8, CurrentRow).Value = "0"
                End If
                ' Column 9 holds the transaction's narration.
                Grid.Item(9, CurrentRow).Value = CurrDr("Cn_Narr").ToString
                CurrentRow = CurrentRow + 1
            End While
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub cmdPrintRep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintRep.Click

    End Sub

    ''' <summary>
    ''' Keeps the text box in dd/MM/yyyy whenever the picker changes, whether by the user or by
    ''' code.
    ''' </summary>
    Private Sub dtpFromDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFromDate.ValueChanged
        txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub dtpToDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
    End Sub
    ''' <summary>
    ''' On Enter, the shared ConvertDate sets ReturnDate and xValidDate. The box shows ReturnDate,
    ''' but the picker changes only when xValidDate is a real date; otherwise focus stays here.
    ''' </summary>
    Private Sub txtFromDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromDate.KeyPress
        Try

            If e.KeyChar = Chr(13) Then
                ConvertDate(txtFromDate.Text)
                txtFromDate.Text = ReturnDate
                If IsDate(xValidDate) = True Then
                    dtpFromDate.Value = xValidDate
                Else
                    MsgBox("Eh? Error in date.")
                    txtFromDate.Focus()
                    Exit Sub
                End If
                txtToDate.Focus()
            End If
            ' Escape clears the from-date and steps back to the party code.
            If e.KeyChar = Chr(27) Then
                txtFromDate.Clear()
                txtLcode.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Works like the from-date handler, but on success moves focus to OK. Escape steps back to the
    ''' from-date.
    ''' </summary>
    Private Sub txtToDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToDate.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                ConvertDate(txtToDate.Text)
                txtToDate.Text = ReturnDate
                If IsDate(xValidDate) = True Then
                    dtpToDate.Value = xValidDate
                Else
                    MsgBox("Eh? Error in date.")
                    txtToDate.Focus()
                    Exit Sub
                End If
                cmdOk.Focus()
            End If
            If e.KeyChar = Chr(27) Then
                txtToDate.Clear()
                txtFromDate.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the form without clearing LCode and LName, unlike Escape in the party code box.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
End Class
