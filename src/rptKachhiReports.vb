' Lists vouchers of one voucher type from Cons_Party between two dates, optionally for a single
' party code, and opens the matching transaction form when Enter is pressed on a grid row. On load
' the form captures the shared ReportName and VchrType and fills the date boxes from the
' financial-year start and today. Each text box is parsed into its date picker, and the picker
' writes back into its text box whenever it changes. cmdOk_Click checks both dates, builds date
' literals for the database type, fills a DataSet and binds it to the grid through a
' BindingSource. CellEnter records the current row in cRow, and the grid's KeyPress handler uses
' that row.
Imports System.Data.OleDb

Public Class rptKachhiReports
    ''' <summary>
    ''' d1, d2 and d3 hold the day, month and year cut from a dd/MM/yyyy text, and NewDt joins them
    ''' again. When SysDateFormate is "A", day and month swap places, so "05/04/2024" becomes
    ''' "04/05/2024".
    ''' </summary>
    Dim d1, d2, d3, NewDt As String
    Dim rName As String
    ''' <summary>
    ''' Taken from VchrType at load, so it stays fixed for this form's lifetime. It filters the
    ''' query, and it picks which transaction form dgv_KeyPress opens.
    ''' </summary>
    Dim cVType As String
    ''' <summary>
    ''' Index of the grid row last entered. It is reset to 0 on load and on each query.
    ''' </summary>
    Dim cRow As Integer
    Dim cCol As Integer
    Dim cb As OleDb.OleDbCommandBuilder
    Private WithEvents bnd As BindingSource
    Private Sub rptKachhiReports_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Small screens get a scrolling, auto-sized form instead of the maximized, centred layout.
        If ScreenResOK Then
            Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        cRow = 0
        rName = ReportName
        cVType = VchrType

        txtFromDate.Text = Format(FinStart, "dd/MM/yyyy")
        txtToDate.Text = Format(Now, "dd/MM/yyyy")
        dgv.Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point)

        FrmLabel.Text = VchrType
        txtLCode.Visible = True
        lblPartyName.Visible = True
        ' The Mid positions assume the exact dd/MM/yyyy layout that the Format call above
        ' produces.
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
    Public Sub Center_Form()
        Dim sw, sh As Integer
        sw = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' The height is cut by 17 percent, so the panel is centred above the true middle. For
        ' example, a working height of 1000 gives sh = 830, and a 400-tall panel gets Top = 215.
        sh = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.17)
        Me.WindowState = FormWindowState.Maximized
        Me.Panel1.Left = (sw - Panel1.Width) / 2
        Me.Panel1.Top = (sh - Panel1.Height) / 2
    End Sub
    Private Sub Clear()
        txtLCode.Clear()
        lblPartyName.Text = ""
        txtFromDate.Clear()
        txtToDate.Clear()
    End Sub
    Private Sub txtFromDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromDate.KeyPress
        ' On Enter the text is replaced with ReturnDate. The picker is set only when xValidDate
        ' passes IsDate, and setting it fires dtpFromDate_ValueChanged, which rewrites the text as
        ' dd/MM/yyyy. On failure the focus stays in the box.
        If e.KeyChar = Chr(13) Then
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
        If e.KeyChar = Chr(13) Then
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
    ''' <summary>
    ''' Keeps the text box in step with the picker. This also runs whenever other handlers assign
    ''' the picker's Value.
    ''' </summary>
    Private Sub dtpFromDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFromDate.ValueChanged
        txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
    End Sub
    Private Sub dtpToDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
    End Sub
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Only the length is tested here; a 10-character text that is not a real date is refused
        ' below, before DateValue reads it.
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
        If Not IsDate(NewDt) Then MsgBox("Enter correct date.") : txtFromDate.Focus() : Exit Sub
        dtpFromDate.Value = DateValue(NewDt)
        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        If Not IsDate(NewDt) Then MsgBox("Enter correct date.") : txtToDate.Focus() : Exit Sub
        dtpToDate.Value = DateValue(NewDt)

        ' SQL and SQLEXPRESS get quoted MM/dd/yyyy literals. Other types get the date's string
        ' form wrapped in DateValue('...'). Either way the literal is pasted into the SQL text.
        If (DatabaseType = "SQL") Or (DatabaseType = "SQLEXPRESS") Then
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
        ' The chosen range is also stored in shared date variables.
        dFromDate = dtpFromDate.Value
        dToDate = dtpToDate.Value
        ' An empty party code lists every party. Otherwise Pr_Code is matched through the
        ' positional "?" parameter, which is added once the adapter exists.
        If txtLCode.Text = "" Then
            strSQL = "Select VchrDt,VchrNo,Pr_Name,NetFineMetal,NetMetalValue,NetLabour,CashDeposit,Cn_Net,CNo FROM Cons_Party WHERE VType='" & cVType & "' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' ORDER by Vchrdt,VchrNo"
        Else
            strSQL = "Select VchrDt,VchrNo,Pr_Name,NetFineMetal,NetMetalValue,NetLabour,CashDeposit,Cn_Net,CNo FROM Cons_Party WHERE VType='" & cVType & "' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' And Pr_Code=? ORDER by Vchrdt,VchrNo"
        End If
        ' The shared connection is opened only if it is closed, and it is left open afterwards.
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        Dim da As New OleDb.OleDbDataAdapter(strSQL, CurrConn)
        If txtLCode.Text <> "" Then
            da.SelectCommand.Parameters.AddWithValue("?", txtLCode.Text)
        End If
        Dim ds As New DataSet
        cb = New OleDb.OleDbCommandBuilder(da)
        ds.Clear()

        ' FillSchema before Fill gives the table the source's column types and key before the rows
        ' load.
        da.FillSchema(ds, SchemaType.Source, "Cons_Party")
        da.Fill(ds, "Cons_Party")
        ' A new BindingSource on each run rebinds the grid to the new DataSet.
        bnd = New BindingSource()
        bnd.DataMember = "Cons_Party"
        bnd.DataSource = ds
        dgv.DataSource = bnd
        dgv.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        dgv.GridColor = Color.SkyBlue
        dgv.AllowUserToResizeRows = True
        dgv.DefaultCellStyle.SelectionForeColor = Color.White
        dgv.DefaultCellStyle.NullValue = "."
        ' Column indexes follow the SELECT order. Index 8 is CNo, which is hidden below but read
        ' by dgv_KeyPress, so reordering the SELECT breaks both the headers and that lookup.
        dgv.Columns(0).HeaderText = "Date"
        dgv.Columns(1).HeaderText = "Bill No"
        dgv.Columns(2).HeaderText = "Party Name"
        dgv.Columns(3).HeaderText = "Net Metal"
        dgv.Columns(4).HeaderText = "Metal Value"
        dgv.Columns(5).HeaderText = "Labour Chg"
        dgv.Columns(6).HeaderText = "Cash Deposit"
        dgv.Columns(7).HeaderText = "Net Amount"
        dgv.Columns(0).Width = 100
        dgv.Columns(1).Width = 100
        dgv.Columns(2).Width = 200
        dgv.Columns(3).Width = 100
        dgv.Columns(4).Width = 100
        dgv.Columns(5).Width = 100
        dgv.Columns(6).Width = 100
        dgv.Columns(7).Width = 100
        dgv.Columns(8).Visible = False
    End Sub
   
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    Private Sub btxExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btxExcel.Click
        ExportExcel(dgv)
    End Sub
    Private Sub cmdPrintRep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintRep.Click
    End Sub
    Private Sub dgv_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellEnter
        ' The shared EnterKey flag is cleared each time a cell is entered.
        EnterKey = False
        cRow = e.RowIndex
    End Sub
    Private Sub dgv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgv.KeyPress
        Try
            LedgerBillNo = ""
            LedgerCno = ""
            ' On Enter the shared ledger values are set before the transaction form is created.
            ' Only "KACHHI SALE" and "KACHHI PURCHASE" open a form; any other type sets the values
            ' and opens nothing.
            If e.KeyChar = Chr(13) Then
                cRow = cRow
                BillLedger = True
                VchrType = cVType
                ProcedureName = cVType
                ' The bill number comes from column 1 and CNo from the hidden column 8 of the row
                ' in cRow. Any exception, such as indexing a row that is not there, is shown in a
                ' message box rather than propagated.
                LedgerBillNo = dgv.Item(1, cRow).Value
                LedgerCno = dgv.Item(8, cRow).Value
                If cVType = "KACHHI SALE" Then
                    Dim frm As New trnSaleKachhiWS()
                    frm.MdiParent = My.Forms.MainForm
                    frm.Show()
                End If
                If cVType = "KACHHI PURCHASE" Then
                    Dim frm As New trnKachhiPurchaseWS()
                    frm.MdiParent = My.Forms.MainForm
                    frm.Show()
                End If
            End If
            ' Esc closes the report form.
            If e.KeyChar = Chr(27) Then
                Me.Close()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
