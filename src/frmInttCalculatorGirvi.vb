''' <summary>
''' Interest due on a girvi account (trnGirviRecd): simple interest on the amount lent from the
''' account's date (or its last interest date) to the chosen date, at the account's rate, per month
''' (30 days) or per year (365 days) as the account keeps it.
''' </summary>
Public Class frmInttCalculatorGirvi

    Private AcNo As String = ""

    Private Sub frmInttCalculatorGirvi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ScreenResOK = True Then
            Call Center_Form()
        Else
            AutoScroll = True
        End If

        cboRateType.Text = "Monthly"
        dtpFromDate.Value = Date.Now.Date
        dtpToDate.Value = Date.Now.Date
        txtFromDate.Text = Format(Date.Now.Date, "dd/MM/yyyy")
        txtToDate.Text = Format(Date.Now.Date, "dd/MM/yyyy")
    End Sub

    Public Sub Center_Form()
        Dim screenWidth As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        Dim screenHeight As Integer = (Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15))

        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Panel1.Left = (screenWidth - Panel1.Width) / 2
        Panel1.Top = (screenHeight - Panel1.Height) / 2
    End Sub

    ''' <summary>Reads a dd/MM/yyyy text box; a text that is no such date gives the picker's date.</summary>
    Private Function TextDate(ByVal Text As String, ByVal Picker As Date) As Date
        Try
            If Len(Text) = 10 Then Return New Date(CInt(Mid(Text, 7, 4)), CInt(Mid(Text, 4, 2)), CInt(Mid(Text, 1, 2)))
        Catch ex As Exception
        End Try
        Return Picker.Date
    End Function

    ''' <summary>Shows the girvi account with this number; False when there is none.</summary>
    Private Function ShowAccount(ByVal Number As String) As Boolean
        ShowAccount = False
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM BankAccountMas_Detail WHERE AccountNo=? And Trn_Type='GIRVI ACCOUNT'", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", Strings.Right("000000" & Trim(Number), 6))
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.Read Then
            ShowAccount = True
            AcNo = CurrDr("AccountNo").ToString
            txtAcNo.Text = AcNo
            txtCsName.Text = CurrDr("Pr_Name").ToString
            txtCsAddress.Text = CurrDr("Pr_Address").ToString
            txtMoneyPaid.Text = CurrDr("MoneyPaid").ToString
            txtInttRate.Text = CurrDr("InterestRate").ToString
            If CurrDr("PeriodType").ToString <> "" Then cboRateType.Text = CurrDr("PeriodType").ToString
            txtStatus.Text = CurrDr("Status").ToString
            ' Interest runs from the last date it was reckoned to, else from the account's date.
            If IsDBNull(CurrDr("LastInttDate")) Then
                dtpFromDate.Value = CDate(CurrDr("AccountDate"))
            Else
                dtpFromDate.Value = CDate(CurrDr("LastInttDate"))
            End If
            txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
        End If
        CurrDr.Close()
    End Function

    Private Sub txtAcNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAcNo.KeyPress
        If e.KeyChar = Chr(13) Then
            ' An empty number opens the account list; the chosen account comes back in ccCode.
            If txtAcNo.Text = "" Then
                ProcedureName = "ACHELP"
                Using frmHelp As New SelectHelp
                    frmHelp.ShowDialog()
                End Using
                ProcedureName = ""
                txtAcNo.Text = ccCode
            End If
            If ShowAccount(txtAcNo.Text) Then
                txtToDate.Focus()
            Else
                MsgBox("No Girvi Account available.")
                txtAcNo.Focus()
            End If
        End If
    End Sub

    Private Sub dtpFromDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFromDate.ValueChanged
        txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub dtpToDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub txtFromDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromDate.KeyPress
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

    Private Sub txtToDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToDate.KeyPress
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
            txtInttRate.Focus()
        End If
    End Sub

    Private Sub txtInttRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInttRate.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdOk.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Days from the from-date to the to-date, and interest = amount × rate / 100 × days / 30 for a
    ''' monthly rate (/ 365 for a yearly one). For example 10000 at 2 monthly for 45 days gives 300.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' A number typed without Enter is read here; the rate shown is kept when the account is the same.
        If Strings.Right("000000" & Trim(txtAcNo.Text), 6) <> AcNo Then
            If Not ShowAccount(txtAcNo.Text) Then
                MsgBox("No Girvi Account available.")
                txtAcNo.Focus()
                Exit Sub
            End If
        End If
        If Val(txtInttRate.Text) <= 0 Then
            MsgBox("Please enter the interest rate...")
            txtInttRate.Focus()
            Exit Sub
        End If

        Dim FromDate As Date = TextDate(txtFromDate.Text, dtpFromDate.Value)
        Dim ToDate As Date = TextDate(txtToDate.Text, dtpToDate.Value)
        Dim Days As Long = DateDiff(DateInterval.Day, FromDate, ToDate)
        If Days < 0 Then Days = 0
        Dim DaysIn As Double = 30
        If cboRateType.Text = "Yearly" Then DaysIn = 365

        Dim Amount As Double = Val(txtMoneyPaid.Text)
        Dim Interest As Double = Math.Round(Amount * Val(txtInttRate.Text) / 100 * Days / DaysIn, 2)

        txtDays.Text = Days
        txtInttAmt.Text = Format(Interest, "0.00")
        txtTotalAmt.Text = Format(Amount + Interest, "0.00")
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
End Class
