' Lists accounts whose status is not CLOSE and whose account date's day of month lies between two
' day numbers typed by the user, then prints that list. cmdOk_Click reads rows over the shared
' connection CurrConn into Grid. cmdPrintRep_Click copies whatever Grid holds into TempFile on TCn
' and opens rptViewer, so Grid must be filled first for the report to have rows. The date pickers
' and their text boxes mirror each other through the shared ConvertDate, ReturnDate and
' xValidDate.
Imports System.Data.OleDb

Public Class rptLoanedCustomers
    Dim ds As New DataSet
    Private WithEvents bnd As BindingSource
    Private Sub rptLoanedCustomers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When ScreenResOK is false the form is neither maximized nor centred; it scrolls and
        ' sizes to its content instead.
        If ScreenResOK = True Then
            Call Center_Form()
        Else
            AutoScroll = True
            AutoSize = True
            AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If

    End Sub
    Sub Center_Form()
        Dim screen_width As Integer
        Dim screen_height As Integer

        '' Maximize the window.
        screen_width = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' The usable height is cut by 17%, so with a 1000-pixel working area Panel1 is centred
        ' within 830 pixels and sits higher than true centre.
        screen_height = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.17)
        Me.WindowState = FormWindowState.Maximized


        Panel1.Left = (screen_width - Panel1.Width) / 2
        Panel1.Top = (screen_height - Panel1.Height) / 2
    End Sub

    Private Sub dtpFromDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFromDate.ValueChanged
        ' Keeps the typed text in step with the picker, always as dd/MM/yyyy.
        txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub dtpToDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub txtFromDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ' ConvertDate leaves its results in the shared ReturnDate and xValidDate. Only a valid
            ' date moves the picker and advances focus; otherwise focus stays here. The query in
            ' cmdOk_Click filters on txtFrDt and txtToDt, not on these dates.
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
    End Sub

    Private Sub txtToDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Same Enter handling as txtFromDate, moving focus on to cmdOk.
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
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim i, xDay As Integer
        ' Clearing the grid and resetting i keeps i equal to the index of the next row added.
        Grid.Rows.Clear()
        i = 0
        strSQL = "Select AccountNo,AccountDate,Pr_Name,Pr_Address,City_Name,City_Pin,Pr_Phone,MoneyPaid,NoOfPcs,Weight,ValueOfMetal,Pr_Code From BankAccountMas_Detail WHERE Status<>'CLOSE' Order By AccountDate,Pr_Name"

        ' The connection is opened only if closed and is left open afterwards.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read

            ' Only the day of month is compared, so with bounds 5 and 10 accounts dated 07/03 and
            ' 07/11 of any year both appear.
            xDay = DateAndTime.Day(CurrDr("AccountDate"))

            ' Bounds are inclusive. Val gives 0 for non-numeric text, and a From day above the To
            ' day yields no rows.
            If xDay >= Val(txtFrDt.Text) And xDay <= Val(txtToDt.Text) Then
                Grid.Rows.Add()
                ' Grid column 3 holds MoneyPaid. NoOfPcs, Weight, ValueOfMetal and Pr_Code are
                ' read but not shown.
                Grid.Item(0, i).Value = CurrDr("AccountNo")
                Grid.Item(1, i).Value = Format(CurrDr("AccountDate"), "dd/MM/yyyy")
                Grid.Item(2, i).Value = CurrDr("Pr_Name").ToString
                Grid.Item(3, i).Value = CurrDr("MoneyPaid")
                Grid.Item(4, i).Value = CurrDr("Pr_Address")
                Grid.Item(5, i).Value = CurrDr("City_Name")
                Grid.Item(6, i).Value = CurrDr("City_Pin")
                Grid.Item(7, i).Value = CurrDr("Pr_Phone")

                i = i + 1
            End If
        Loop
        ' Closing the reader frees CurrConn for the next command.
        CurrDr.Close()
    End Sub

    Private Sub cmdPrintRep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintRep.Click
        Dim i As Integer
        Dim vform As rptViewer
        i = 0

        If TCn.State = ConnectionState.Closed Then TCn.Open()
        ' Emptying TempFile first means the report shows only this run's rows.
        CurrCmd = New OleDbCommand("Delete from Tempfile", TCn)
        CurrCmd.ExecuteNonQuery()

        With Grid
            For i = 0 To .Rows.Count - 1
                ' OleDb binds ? placeholders by position, so the AddWithValue order must match the
                ' column list. Grid column 3 (money) goes to numeric TN1 through Val, with empty
                ' giving 0.
                CurrCmd = New OleDbCommand("Insert into TempFile(TFLD0,TFLD1,TFLD2,TFLD3,TFLD4,TFLD5,TFLD6,TFLD7,TFLD8,TN1) Values (?,?,?,?,?,?,?,?,?,?)", TCn)
                CurrCmd.Parameters.AddWithValue("@TFLD0", CompName)
                CurrCmd.Parameters.AddWithValue("@TFLD1", CompAddress)
                CurrCmd.Parameters.AddWithValue("@TFLD2", Convert.ToString(.Item(0, i).Value))
                CurrCmd.Parameters.AddWithValue("@TFLD3", Convert.ToString(.Item(1, i).Value))
                CurrCmd.Parameters.AddWithValue("@TFLD4", Convert.ToString(.Item(2, i).Value))
                CurrCmd.Parameters.AddWithValue("@TFLD5", Convert.ToString(.Item(4, i).Value))
                CurrCmd.Parameters.AddWithValue("@TFLD6", Convert.ToString(.Item(5, i).Value))
                CurrCmd.Parameters.AddWithValue("@TFLD7", Convert.ToString(.Item(6, i).Value))
                CurrCmd.Parameters.AddWithValue("@TFLD8", Convert.ToString(.Item(7, i).Value))
                CurrCmd.Parameters.AddWithValue("@TN1", Val(.Item(3, i).Value))
                CurrCmd.ExecuteNonQuery()
            Next

            ' The title quotes the raw day numbers, not full dates.
            ReportTital = "List of Accounts opened between dates " & txtFrDt.Text & " and " & txtToDt.Text
            ReportName = "ACCLIST"
            vform = New rptViewer
            vform.MdiParent = MainForm
            vform.Show()
        End With
    End Sub


    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub txtFrDt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFrDt.KeyPress
        If e.KeyChar = Chr(13) Then
            txtToDt.Focus()
        End If
    End Sub

    Private Sub txtToDt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToDt.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdOk.Focus()
        End If
    End Sub

    Private Sub txtToDt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToDt.Leave
        ' Only day numbers 1 to 31 are accepted. Anything else, such as 0, 32 or text, is cleared
        ' and focus is forced back.
        If Val(txtToDt.Text) >= 1 And Val(txtToDt.Text) <= 31 Then

        Else
            txtToDt.Clear()
            txtToDt.Focus()
        End If
    End Sub

    Private Sub txtFrDt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFrDt.Leave
        If Val(txtFrDt.Text) >= 1 And Val(txtFrDt.Text) <= 31 Then

        Else
            txtFrDt.Clear()
            txtFrDt.Focus()
        End If
    End Sub
End Class
