' Lists the journal voucher postings from Party_Ledger between two dates in a grid. It also lets
' Enter on a row open that voucher in trnJournalVoucher, and sends the same query to a report
' viewer or exports the grid to Excel. Each date text box and its picker keep each other in step.
' cmdOk_Click builds the date strings and query in shared variables (FromDateString, ToDateString,
' strSQL), and CmdPrint_Click reuses those strings, so OK must run before Print. The grid's cell
' events record cRow, which the KeyPress handler uses to pick the voucher to open.
Imports System.Data.OleDb

Public Class rptJVBook
    ''' <summary>
    ''' Reused across OK clicks; its rows are cleared before each fill.
    ''' </summary>
    Dim ds As New DataSet()
    Dim cb As OleDbCommandBuilder
    Dim dr1 As OleDbDataReader
    Private WithEvents bnd As BindingSource
    ''' <summary>
    ''' Position of the last cell entered; cRow chooses the row whose voucher Enter opens.
    ''' </summary>
    Dim cRow, cCol As Integer
    Dim cVType As String

    Private Sub rptJVBook_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' With ScreenResOK the form is maximized and its panel centred; otherwise the form scrolls
        ' and sizes itself to its content.
        If ScreenResOK Then
            Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = AutoSizeMode.GrowAndShrink
        End If
        txtFromDate.Text = Format(FinStart, "dd/MM/yyyy")
        ' The To date defaults to today while today is before FinEnd, else to FinEnd; only the
        ' else branch also moves dtpToDate.
        If Date.Now.Date < FinEnd Then
            txtToDate.Text = Format(Now, "dd/MM/yyyy")
        Else
            txtToDate.Text = Format(FinEnd, "dd/MM/yyyy")
            dtpToDate.Value = FinEnd
        End If
        dtpFromDate.Format = DateTimePickerFormat.Custom
        dtpFromDate.CustomFormat = "dd/MM/yyyy"
        dtpToDate.Format = DateTimePickerFormat.Custom
        dtpToDate.CustomFormat = "dd/MM/yyyy"
        ' When this changes the picker's value, its ValueChanged handler rewrites txtFromDate in
        ' the same dd/MM/yyyy form.
        dtpFromDate.Value = FinStart
        txtFromDate.Focus()
    End Sub

    Public Sub Center_Form()
        Dim ScreenWidth As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' The usable height is cut by 15%; for example, an 1000 px working area gives 850.
        Dim ScreenHeight As Integer = CInt(Screen.PrimaryScreen.WorkingArea.Size.Height - Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)
        Me.WindowState = FormWindowState.Maximized
        ' Centres the panel; for example, width 1920 and panel 800 give Left = (1920 - 800) / 2 =
        ' 560.
        Panel1.Left = CInt((ScreenWidth - Panel1.Width) / 2)
        Panel1.Top = CInt((ScreenHeight - Panel1.Height) / 2)
    End Sub

    Private Sub txtFromDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ' The results are read back from ReturnDate and xValidDate; the box shows ReturnDate
            ' even when the date is rejected.
            ConvertDate(txtFromDate.Text)
            txtFromDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpFromDate.Value = xValidDate
                FromDate = Format(dtpFromDate.Value.Date, "MM/dd/yyyy")
            Else
                ' On a bad date, focus stays in this box and does not move on.
                MsgBox("Eh? Error in date.") : txtFromDate.Focus()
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
                dtpToDate.Value = xValidDate
                ToDate = Format(dtpToDate.Value.Date, "MM/dd/yyyy")
            Else
                MsgBox("Eh? Error in date.") : txtToDate.Focus()
                Exit Sub
            End If
            cmdOk.Focus()
        End If
    End Sub

    Private Sub dtpFromDate_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpFromDate.ValueChanged
        ' The picker holds the value cmdOk_Click uses; this only mirrors it as dd/MM/yyyy text.
        txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub dtpToDate_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub cmdOk_Click(sender As System.Object, e As System.EventArgs) Handles cmdOk.Click
        ' Resets the row so Enter cannot use a row index from the previous result.
        cRow = 0
        If TCn.State = ConnectionState.Closed Then
            TCn.Open()
        End If
        ' Empties the Tempfile table on TCn; the grid itself is filled through CurrConn into an
        ' in-memory table also named Tempfile.
        TCmd = New OleDbCommand("Delete from Tempfile", TCn)
        TCmd.ExecuteNonQuery()
        ' SQL Server gets a quoted MM/dd/yyyy literal; other databases get DateValue('...') around
        ' VB's default text of the date.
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
        ' Full picker values, time included, kept for other code.
        dFromDate = dtpFromDate.Value
        dToDate = dtpToDate.Value
        ' This column order fixes the grid indices used below: 1 is the voucher number, 6 is Cno
        ' and 7 is Fin_yr, which is hidden.
        strSQL = "SELECT VchrDt,VchrNo,Ld_AmtDr,Ld_AmtCr,Pr_Name,Ld_Nrtn,Cno,Fin_yr" & _
                 " FROM Party_Ledger WHERE Vchrdt >= " & FromDateString & " And Vchrdt <= " & ToDateString & _
                 " And VType='JOURNAL VOUCHER' Order By VchrDt,VchrNo "
        Dim da As New OleDbDataAdapter(strSQL, CurrConn)
        cb = New OleDbCommandBuilder(da)
        ' Removes the old rows but keeps the table, so FillSchema and Fill reload the same table.
        ds.Clear()
        da.FillSchema(ds, SchemaType.Source, "Tempfile")
        da.Fill(ds, "Tempfile")
        bnd = New BindingSource()
        bnd.DataMember = "Tempfile"
        bnd.DataSource = ds
        jvControlGrid.DataSource = bnd
        jvControlGrid.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        jvControlGrid.GridColor = Color.SkyBlue
        jvControlGrid.AllowUserToResizeRows = True
        jvControlGrid.DefaultCellStyle.SelectionForeColor = Color.White
        ' Null cells are shown as ".".
        jvControlGrid.DefaultCellStyle.NullValue = "."
        jvControlGrid.Columns(0).HeaderText = "Date"
        jvControlGrid.Columns(1).HeaderText = "Voucher No"
        jvControlGrid.Columns(2).HeaderText = "Debit"
        jvControlGrid.Columns(3).HeaderText = "Credit"
        jvControlGrid.Columns(4).HeaderText = "Ledger Name"
        jvControlGrid.Columns(5).HeaderText = "Narration"
        jvControlGrid.Columns(6).HeaderText = "Cno"
        jvControlGrid.Columns(7).HeaderText = "FinYr"
        jvControlGrid.Columns(0).Width = 100
        jvControlGrid.Columns(1).Width = 100
        jvControlGrid.Columns(2).Width = 100
        jvControlGrid.Columns(3).Width = 100
        jvControlGrid.Columns(4).Width = 300
        jvControlGrid.Columns(5).Width = 300
        jvControlGrid.Columns(6).Width = 90
        jvControlGrid.Columns(7).Visible = False
        jvControlGrid.Font = New Font("Verdana", 9, FontStyle.Bold, GraphicsUnit.Point)
        jvControlGrid.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        jvControlGrid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        jvControlGrid.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    Private Sub CmdPrint_Click(sender As System.Object, e As System.EventArgs) Handles CmdPrint.Click
        ReportName = "JVBOOK"
        ' Uses the date strings left by the last OK click; ReportName and strSQL are the shared
        ' values the viewer works from.
        strSQL = "SELECT * FROM " & "Party_Ledger" & " WHERE" & " Vchrdt >= " & FromDateString & " And Vchrdt <= " & ToDateString & " And VType='JOURNAL VOUCHER' Order By VchrDt,VchrNo "
        Dim rptView As New rptViewer()
        ' The viewer is an MDI child only when ScreenResOK is true.
        If ScreenResOK Then rptView.MdiParent = My.Forms.MainForm
        rptView.Show()
    End Sub

    Private Sub CmdExit_Click(sender As System.Object, e As System.EventArgs) Handles CmdExit.Click
        Me.Close()
    End Sub

    Private Sub jvControlGrid_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles jvControlGrid.CellEnter
        EnterKey = False
        cRow = e.RowIndex
        cCol = e.ColumnIndex
    End Sub

    Private Sub jvControlGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles jvControlGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves one cell right; on the last column it wraps to column 0 of the next row,
            ' and on the last row it stays put.
            Dim col As Integer = jvControlGrid.ColumnCount
            Dim row As Integer = jvControlGrid.RowCount
            Dim c As DataGridViewCell = jvControlGrid.CurrentCell
            If c.ColumnIndex = col - 1 Then
                If c.RowIndex < row - 1 Then
                    Me.jvControlGrid.CurrentCell = jvControlGrid.Item(0, c.RowIndex + 1)
                End If
            Else
                Try
                    ' Column 7 is hidden, so moving there from column 6 throws, and the catch
                    ' leaves the cell where it is.
                    Me.jvControlGrid.CurrentCell = jvControlGrid.Item(c.ColumnIndex + 1, c.RowIndex)
                Catch ex As Exception
                    Me.jvControlGrid.CurrentCell = jvControlGrid.Item(c.ColumnIndex, c.RowIndex)
                End Try
            End If
            ' Enter opens the voucher of the row it was pressed on, not of the row moved to.
            cRow = c.RowIndex
            ' Stops the grid's own move-down on Enter; KeyPress still fires and opens the voucher
            ' for cRow.
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' The row comes from cRow, which CellEnter and the Enter KeyDown record and cmdOk_Click resets
    ''' to 0.
    ''' </summary>
    Private Sub jvControlGrid_KeyPress(sender As Object, e As KeyPressEventArgs) Handles jvControlGrid.KeyPress
        Try
            ' The shared ledger fields are cleared on every key press, not only on Enter.
            LedgerBillNo = ""
            LedgerCno = ""
            cVType = "JOURNAL VOUCHER"
            LedgerSeries = ""

            If e.KeyChar = Chr(13) Then
                BillLedger = True
                ' The voucher number and Cno from the chosen row are placed in shared variables
                ' before the voucher form is created.
                LedgerBillNo = jvControlGrid.Item(1, cRow).Value   'Bill No
                LedgerCno = jvControlGrid.Item(6, cRow).Value   'Cno
                VchrType = cVType

                If cVType = "JOURNAL VOUCHER" Then
                    Dim objTrnJV As New trnJournalVoucher()
                    objTrnJV.Show()
                End If
            End If
            ' Escape closes the list.
            If e.KeyChar = Chr(27) Then
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btxExcel_Click(sender As Object, e As EventArgs) Handles btxExcel.Click
        ' Exports the grid as it is currently bound.
        ExportExcel(jvControlGrid)
    End Sub

End Class
