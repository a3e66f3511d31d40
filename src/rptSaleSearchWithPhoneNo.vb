' Searches non-cancelled sale invoices and sale challans whose Cn_Doctor, cheque number or
' person-name field contains the typed text, and fills a grid with each match's net amount, amount
' paid and balance. Enter in the text box moves to the search-type combo, and Enter there runs the
' search. Row positions are recorded on CellEnter and later read by the key and click handlers.
' Enter on a row passes that row's bill number, Cno and voucher type through shared variables and
' opens a sale form. Clicking a button column opens a cash-received form.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class rptSaleSearchWithPhoneNo
    Dim ds As New DataSet
    Dim cb As OleDbCommandBuilder
    Dim dr1 As OleDbDataReader
    Private WithEvents bnd As BindingSource
    ''' <summary>
    ''' Row index from the last CellEnter; the Enter key handler reads the selected bill from this
    ''' row.
    ''' </summary>
    Dim CurrentRow As Integer
    Dim cVType, BType As String
    ''' <summary>
    ''' Also set on CellEnter; the button-click handler uses cRow to pick the row it highlights and
    ''' reads.
    ''' </summary>
    Dim cRow, cCol As Integer

    Private Sub rptSaleSearchWithPhoneNo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ScreenResOK = True Then
            Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = AutoSizeMode.GrowAndShrink
        End If
    End Sub
    Public Sub Center_Form()
        'Center the Form including width and for the height it takes 85% of total height
        Dim fWidth As Integer 'Desired Form Width
        Dim fHeight As Integer
        fWidth = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' Leaves out 15% of the working-area height, e.g. 1000 pixels gives an fHeight of 850.
        fHeight = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)

        Me.WindowState = FormWindowState.Maximized
        ' Centres the panel in the maximised form, e.g. a working width of 1920 and a panel width
        ' of 800 give Left = 560.
        Me.Panel1.Left = (fWidth - Panel1.Width) / 2
        Me.Panel1.Top = (fHeight - Panel1.Height) / 2

    End Sub

    Private Sub txtNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNo.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then cmbNoType.Focus() : Exit Sub
        If e.KeyChar = Chr(Keys.Escape) Then Me.Close() : Exit Sub
    End Sub

    Private Sub cmbNoType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbNoType.KeyPress
        ' Enter here runs the same search as the OK button, passing the key arguments along as
        ' EventArgs.
        If e.KeyChar = Chr(Keys.Enter) Then cmdOk_Click(sender, e) : Exit Sub
        If e.KeyChar = Chr(Keys.Escape) Then txtNo.Focus() : Exit Sub
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        dgv.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        Dim ctr As Integer = 0
        Dim Bal As Double
        Dim wildcard As String = "%"
        ' Rows are added from index 0, so ctr always matches the index of the row just added.
        dgv.Rows.Clear()
        ' The shared connection is opened only when closed, and it is closed again after the
        ' reader finishes.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' The "PHONE NO" choice matches against Cn_Doctor. If the combo text matches none of the
        ' three choices, strSQL keeps whatever value it already had.
        If cmbNoType.Text = "PHONE NO" Then
            strSQL = "SELECT VchrDt,VType,VchrNo,Pr_Name,Cn_Person,Pr_Phone,Cn_ChqNo,Cn_Net,Cn_Amtpay,Cno,Invoice_Type,Cn_Doctor FROM Cons_Party WHERE Cn_Canc<>'Y' And (Vtype='SALE INVOICE' Or Vtype='SALE INVOICE' Or Vtype='SALE CHALLAN') And  Cn_Doctor Like ?  "
        ElseIf cmbNoType.Text = "CHEQUE NO" Then
            strSQL = "SELECT VchrDt,VType,VchrNo,Pr_Name,Cn_Person,Pr_Phone,Cn_ChqNo,Cn_Net,Cn_Amtpay,Cno,Invoice_Type,Cn_Doctor FROM Cons_Party WHERE Cn_Canc<>'Y' And (Vtype='SALE INVOICE' Or Vtype='SALE INVOICE' Or Vtype='SALE CHALLAN') And Cn_ChqNo Like ? "
        ElseIf cmbNoType.Text = "NAME" Then
            strSQL = "SELECT VchrDt,VType,VchrNo,Pr_Name,Cn_Person,Pr_Phone,Cn_ChqNo,Cn_Net,Cn_Amtpay,Cno,Invoice_Type,Cn_Doctor FROM Cons_Party WHERE Cn_Canc<>'Y' And (Vtype='SALE INVOICE' Or Vtype='SALE INVOICE' Or Vtype='SALE CHALLAN') And Cn_Person Like ? "
        End If
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        ' OleDb binds ? parameters by position. The text is upper-cased and wrapped in %, so "ab"
        ' becomes "%AB%" and matches the text anywhere in the field.
        CurrCmd.Parameters.AddWithValue("@Search", wildcard & UCase(Me.txtNo.Text) & wildcard)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            dgv.Rows.Add()
            dgv.Item(0, ctr).Value = CurrDr.Item("VchrDt")
            dgv.Item(1, ctr).Value = CurrDr.Item("VType")
            dgv.Item(2, ctr).Value = CurrDr.Item("VchrNo")
            dgv.Item(3, ctr).Value = CurrDr.Item("Pr_Name")
            dgv.Item(4, ctr).Value = CurrDr.Item("Cn_Person")
            dgv.Item(5, ctr).Value = CurrDr.Item("Cn_Doctor")
            dgv.Item(6, ctr).Value = CurrDr.Item("Cn_ChqNo")
            dgv.Item(7, ctr).Value = CurrDr.Item("Cn_Net")
            dgv.Item(8, ctr).Value = CurrDr.Item("Cn_Amtpay")
            ' Val turns each field into a number, so a net of 1500 and a paid amount of 1000 give
            ' a balance of 500.
            Bal = Val(CurrDr.Item("Cn_Net")) - Val(CurrDr.Item("Cn_Amtpay"))
            dgv.Item(9, ctr).Value = Bal
            dgv.Item(10, ctr).Value = CurrDr.Item("Cno")
            dgv.Item(11, ctr).Value = CurrDr.Item("Invoice_Type")
            ctr = ctr + 1
        Loop
        CurrDr.Close()
        CurrConn.Close()
    End Sub

    Private Sub dgv_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellEnter
        EnterKey = False
        cRow = e.RowIndex : cCol = e.ColumnIndex : CurrentRow = e.RowIndex
    End Sub

    Private Sub dgv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgv.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            ' Reads from CurrentRow, so the row must have been entered before Enter is pressed.
            LedgerBillNo = CStr(dgv.Item(2, CurrentRow).Value)
            LedgerCno = CStr(dgv.Item(10, CurrentRow).Value)
            VchrType = CStr(dgv.Item(1, CurrentRow).Value)
            BType = CStr(dgv.Item(11, CurrentRow).Value)
            ' BillLedger is set before the sale form opens.
            BillLedger = True
            ' An Invoice_Type of RET opens trnSaleWS, and any other type opens trnSaleBarcode, for
            ' both invoices and challans.
            If VchrType = "SALE INVOICE" And BType <> "RET" Then
                Dim trnsb As New trnSaleBarcode
                trnsb.Show()
            ElseIf VchrType = "SALE CHALLAN" And BType <> "RET" Then
                Dim trnsb As New trnSaleBarcode
                trnsb.Show()
            ElseIf VchrType = "SALE INVOICE" And BType = "RET" Then
                Dim trnsb As New trnSaleWS
                trnsb.Show()
            ElseIf VchrType = "SALE CHALLAN" And BType = "RET" Then
                Dim trnsb As New trnSaleWS
                trnsb.Show()
            ElseIf VchrType = "SALE INVOICE" Then
                Dim trnsb As New trnSaleBarcode
                If ScreenResOK Then trnsb.MdiParent = MainForm
                trnsb.Show()
            End If
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick
        BillLedger = True
        Dim senderGrid As DataGridView = CType(sender, DataGridView)
        ' Only cells in button columns on data rows react, because header clicks have a RowIndex
        ' of -1.
        If TypeOf senderGrid.Columns(e.ColumnIndex) Is DataGridViewButtonColumn AndAlso e.RowIndex >= 0 Then
            ' The highlight and the Cno are taken from cRow, the row last entered, and not from
            ' e.RowIndex.
            dgv.Rows(cRow).DefaultCellStyle.BackColor = Color.Pink
            LedgerCno = CStr(dgv.Item(10, cRow).Value)
            Dim trns As New trnBillWiseCashRecd
            trns.Show()
        End If
    End Sub
End Class
