''' <summary>
''' Lists the open manufacturing jobs in a grid, lets the user tick jobs and enter a finished metal
''' weight for each, shows the variance, and on save marks the ticked jobs as closed. The load
''' handler fills the grid from Mfgr_Jobs through the shared connection, command and reader
''' variables. The CellEnter handler stores the current cell in cRow and cCol, and the key handlers
''' read those values to fill the variance column. The save handler walks the grid and writes each
''' ticked row's balance and the picker's date back to its job.
''' </summary>
Public Class trnRecvMfgr
    Dim cVType As String
    Dim cRow As Integer
    Dim cCol As Integer
    Dim Flag As Integer
    Dim xControlNo As String
    Dim xDate As String
    Dim vDate As String
    Dim CurrDate As String
    Dim xProcessNo As String

    Private Sub trnRecvMfgr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ScreenResOK = True Then
            Call Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If

        ' The text box starts with today's date in dd/MM/yyyy form, the same form the picker
        ' handler writes.
        txtVoucherDate.Text = Format(Date.Now.Date, "dd/MM/yyyy")
        dgvProcess.Font = New Font("Verdana", 8, FontStyle.Bold, GraphicsUnit.Point)
        dgvProcess.Columns(3).DefaultCellStyle.Format = "dd/MM/yyyy"
        ShowRunningProcess()

    End Sub
    Public Sub Center_Form()
        Dim XMax, YMax As Integer
        XMax = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' Panel1 is centred within the top 85 percent of the working area, so a height of 1000
        ' gives 850.
        YMax = Screen.PrimaryScreen.WorkingArea.Size.Height - Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15

        Me.WindowState = FormWindowState.Maximized
        Me.Panel1.Left = (XMax - Me.Panel1.Width) / 2
        Me.Panel1.Top = (YMax - Me.Panel1.Height) / 2
    End Sub
    Private Sub ShowRunningProcess()
        Dim nRow As Integer = 0
        ' The grid is rebuilt from scratch. nRow matches the index of each row that Add appends.
        ' Columns 0, 6 and 7 are left empty for the tick box, the finished weight and the
        ' variance.
        dgvProcess.Rows.Clear()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        strSQL = "Select * From Mfgr_Jobs Where JobClosed='N' Order By JobNo "
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        Do While CurrDr.Read()
            dgvProcess.Rows.Add()

            dgvProcess.Item(1, nRow).Value = CurrDr("JobNo")
            dgvProcess.Item(2, nRow).Value = CurrDr("JobName")
            dgvProcess.Item(3, nRow).Value = CurrDr("StartDate")
            dgvProcess.Item(4, nRow).Value = CurrDr("MetalUsed")
            dgvProcess.Item(5, nRow).Value = CurrDr("MetalWt")
            dgvProcess.Item(8, nRow).Value = CurrDr("Remark")
            nRow += 1
        Loop
        CurrDr.Close()
        CurrConn.Close()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub txtVoucherDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Pressing Enter writes ReturnDate back into the box. The picker is updated only if
            ' IsDate accepts xValidDate, and updating it fires the picker's handler, which
            ' rewrites the text in dd/MM/yyyy form.
            Call ConvertDate(txtVoucherDate.Text)
            txtVoucherDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpVoucherDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtVoucherDate.Focus()
                Exit Sub
            End If

            dgvProcess.Focus()

        End If

    End Sub

    Private Sub dtpVoucherDate_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpVoucherDate.ValueChanged
        txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim nRow As Integer
        Dim dClsDate As String
        ' The display uses dd/MM/yyyy, but the close date is written into the SQL literal as month
        ' first, so day 5 of month 3 becomes 03/05.
        dClsDate = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")

        nRow = 0
        Try
            While nRow <= dgvProcess.Rows.Count - 1
                Dim dBalance As Double
                ' Only ticked rows are closed. Val turns a blank finished weight into 0.
                If dgvProcess.Item(0, nRow).Value = True Then
                    xProcessNo = dgvProcess.Item(1, nRow).Value
                    dBalance = Val(dgvProcess.Item(6, nRow).Value)

                    If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                    strSQL = "Select * From Mfgr_Jobs WHERE Jobno=" & Val(xProcessNo) & " "
                    CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
                    CurrDr = CurrCmd.ExecuteReader()
                    ' The SELECT only confirms the job exists. The UPDATE runs on the same
                    ' connection while the reader is still open, and the connection is closed and
                    ' reopened for every ticked row.
                    If CurrDr.HasRows = True Then
                        'Update Closing Balances

                        CurrCmd = New OleDb.OleDbCommand("UPDATE Mfgr_Jobs SET FinishMetalWt=" & dBalance & ",CloseDate='" & dClsDate & "',JobClosed='Y' WHERE Jobno=" & Val(xProcessNo) & " ", CurrConn)
                        CurrCmd.ExecuteNonQuery()
                    End If
                    CurrDr.Close()
                    CurrConn.Close()


                End If
                nRow = nRow + 1
            End While



            MsgBox("Done...")
        Catch ex As Exception
            CurrConn.Close()
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' The key handlers below depend on these saved indexes.
    ''' </summary>
    Private Sub dgvProcess_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProcess.CellEnter
        EnterKey = False
        cRow = e.RowIndex
        cCol = e.ColumnIndex
    End Sub


 
   
    Private Sub dgvProcess_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvProcess.KeyPress


        'Calculate Variance on pressing Enter.
        If e.KeyChar = Chr(13) Then
            ' Variance is metal weight minus finished weight, rounded to 4 places, so 10 minus
            ' 9.75 gives 0.25.
            If cCol = 6 Then
                dgvProcess.Item(7, cRow).Value = Math.Round(Val(dgvProcess.Item(5, cRow).Value) - Val(dgvProcess.Item(6, cRow).Value), 4)
            End If

        End If

    End Sub

    Private Sub dgvProcess_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvProcess.KeyUp
        Try
            'Calculate Variance
            If cCol = 6 Then
                ' This uses the same formula as the Enter handler but runs on every key release in
                ' column 6. Any exception here is ignored.
                dgvProcess.Item(7, cRow).Value = Math.Round(Val(dgvProcess.Item(5, cRow).Value) - Val(dgvProcess.Item(6, cRow).Value), 4)
            End If

        Catch ex As Exception
            'Do Nothing
        End Try


    End Sub
End Class
