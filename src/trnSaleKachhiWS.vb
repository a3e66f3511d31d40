' A voucher entry form that keeps a customer's details and two grids, dgvSale and dgvRecd, and
' reads its data through OleDb commands on shared connection objects. Loading puts the form in add
' mode through cmdAdd_Click. That step clears the fields and grids and proposes the next voucher
' number from Consolidate_Trn for the current voucher type and financial year. Pressing Enter
' moves the user from the reference number to the date and then to the customer code, and each
' step loads or checks data before moving focus on. State is shared through module-level values
' such as CurrConn, CurrCmd, CurrDr, Flag, BillLedger and cVType, so the order of calls decides
' which values a later step sees.
Imports System
Imports System.Data.OleDb
Imports Crystaldecisions
Imports Crystaldecisions.CrystalReports
Imports CrystalDecisions.Shared

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class trnSaleKachhiWS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These controls are created by the designer, and WithEvents lets the Handles clauses below
    ''' attach to them, such as dgvSale.RowPostPaint and the KeyPress handlers of txtRefNo,
    ''' txtVoucherDate and txtCsCode.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMetalAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtLabourInMetal As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtSaleInMetal As System.Windows.Forms.TextBox
    Friend WithEvents txtSaleInAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtRecdMetalValue As System.Windows.Forms.TextBox
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txtMetalReceivedValue As System.Windows.Forms.TextBox
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFinalMetal As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtFinalAmt As System.Windows.Forms.TextBox
    Friend WithEvents HeaderText As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Cleared together with dgvSale whenever cmdAdd_Click starts a new voucher.
    ''' </summary>
    Friend WithEvents dgvRecd As JalriVia.DGVControl
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdTop As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdBottom As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtRefNo As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Gets focus and a fresh blank row once a customer code resolves, and its row headers show
    ''' 1-based row numbers painted in dgvSale_RowPostPaint.
    ''' </summary>
    Friend WithEvents dgvSale As JalriVia.DGVControl
    Friend WithEvents txtCsCode As System.Windows.Forms.TextBox
    Friend WithEvents txtCsName As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtVoucherDate As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtCsPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtCsPin As System.Windows.Forms.TextBox
    Friend WithEvents txtCsCity As System.Windows.Forms.TextBox
    Friend WithEvents txtCsAddress As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Kept in step with txtVoucherDate: a valid typed date sets its Value, and any change to its
    ''' Value rewrites the text as dd/MM/yyyy.
    ''' </summary>
    Friend WithEvents dtpVoucherDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblVchrDt As System.Windows.Forms.Label
    Friend WithEvents DeleteGrid As JalriVia.DGVControl
    Friend WithEvents DeleGridSmall As JalriVia.DGVControl
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents chkAdjustLabour As System.Windows.Forms.CheckBox
    Friend WithEvents txtMetalReceived As System.Windows.Forms.TextBox
    Friend WithEvents txtMetalIssued As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtLabourChg As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn

    Private Sub trnKachhiSaleWS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When ScreenResOK is set, Panel1 is centred on a maximised window; otherwise the form
        ' scrolls and sizes itself to its content.
        If ScreenResOK = True Then
            Me.Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        ' cVType must be captured here, before anything else changes ProcedureName, because
        ' txtCsCode_KeyPress later sets ProcedureName to PHELP and GetRefNumber filters voucher
        ' numbers by cVType.
        cVType = ProcedureName
        ' A ledger's request to show a voucher is kept across cmdAdd_Click, which clears it.
        Dim xBillLedger As Boolean = BillLedger
        Call cmdAdd_Click(sender, e)
        ' MoveFields runs with BillLedger set, and the flag is then cleared so that later Enter
        ' presses in txtRefNo call MoveFields with BillLedger False.
        If xBillLedger = True Then
            BillLedger = True
            Call MoveFields()
            BillLedger = False
        End If
    End Sub
    Public Sub Center_Form()
        Dim ft As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' The usable height is taken as 85% of the working area, so Panel1 sits above the true
        ' centre. For example, a 1920x1040 working area gives fv = 1040 - 156 = 884, so a 1000x600
        ' panel gets Left = 460 and Top = 142.
        Dim fv As Integer = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)
        ' Maximising does not affect the panel arithmetic, which uses the screen's working area
        ' rather than the form's client size.
        Me.WindowState = FormWindowState.Maximized
        Panel1.Left = (ft - Panel1.Width) / 2
        Panel1.Top = (fv - Panel1.Height) / 2
    End Sub
    ''' <summary>
    ''' Paints the 1-based row number into each row header. The header only ever widens, growing to
    ''' the text width plus 20 pixels when a longer number appears, as when row 100 follows row 99.
    ''' </summary>
    Private Sub dgvSale_RowPostPaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgvSale.RowPostPaint
        Dim str As String = (e.RowIndex + 1).ToString()
        Dim size As SizeF = e.Graphics.MeasureString(str, Font)
        If dgvSale.RowHeadersWidth < Convert.ToInt32((size.Width + 20)) Then
            dgvSale.RowHeadersWidth = Convert.ToInt32((size.Width + 20))
        End If
        Dim b As Brush = SystemBrushes.ControlText
        ' The number is drawn 15 pixels in from the row's left edge and centred vertically within
        ' the row bounds.
        e.Graphics.DrawString(str, Font, b, e.RowBounds.Location.X + 15, e.RowBounds.Location.Y + (e.RowBounds.Height - size.Height) / 2)
    End Sub
    ''' <summary>
    ''' Resets the customer fields and sets the three numeric boxes to 0 rather than empty;
    ''' txtRefNo, the grids and the date picker are left alone.
    ''' </summary>
    Private Sub ClearFields()
        txtVoucherDate.Clear()
        txtCsCode.Text = ""
        txtCsName.Clear()
        txtCsAddress.Clear()
        txtCsCity.Clear()
        txtCsPin.Clear()
        txtCsPhone.Clear()
        txtMetalIssued.Text = "0"
        txtLabourChg.Text = "0"
        txtMetalReceived.Text = "0"
    End Sub
    ''' <summary>
    ''' Proposes the next voucher number as one more than the highest Vchrno stored in
    ''' Consolidate_Trn for this voucher type and financial year.
    ''' </summary>
    Private Sub GetRefNumber()
        Try
            Dim cRecNo As Integer = 0
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            strSQL = "Select Max(Vchrno) as ID" & " FROM Consolidate_Trn WHERE VType=?" & " And FIN_YR=?"
            CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
            ' OleDb matches ? markers by position, not by name, so the VType value must be added
            ' before the FIN_YR value. Appending an empty string turns Nothing into an empty
            ' string.
            CurrCmd.Parameters.AddWithValue("@VType", cVType & "")
            CurrCmd.Parameters.AddWithValue("@FinYr", FinYear & "")
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                CurrDr.Read()
                ' MAX over no matching rows returns one row holding NULL, which becomes 0, so the
                ' first voucher of a type and year gets number 1. If the highest stored number is
                ' 41, the form shows 42.
                cRecNo = IIf(IsDBNull(CurrDr.Item("ID")) = False, CurrDr.Item("ID"), 0)
            Else
                cRecNo = 0
            End If
            cRecNo = cRecNo + 1
            txtRefNo.Text = cRecNo.ToString
            If CurrDr.IsClosed = False Then CurrDr.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message & " Error in GetRefNo.")
        End Try
    End Sub
    ''' <summary>
    ''' Enter hands over to MoveFields and then moves focus to the date box.
    ''' </summary>
    Private Sub txtRefNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRefNo.KeyPress
        If e.KeyChar = Chr(13) Then
            Call MoveFields()
            txtVoucherDate.Focus()
        End If
    End Sub
    Private Sub txtVoucherDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ' ConvertDate leaves its results in the shared ReturnDate and xValidDate. The text box
            ' takes ReturnDate, and only a value that IsDate accepts is pushed into the picker,
            ' whose ValueChanged handler then rewrites the text as dd/MM/yyyy.
            Call ConvertDate(txtVoucherDate.Text)
            txtVoucherDate.Text = ReturnDate
            If IsDate(xValidDate) = True Then
                dtpVoucherDate.Value = xValidDate
            Else
                ' Focus returns to the date box instead of moving on to the customer code.
                MsgBox("Eh? Error in date.")
                txtVoucherDate.Focus()
                Exit Sub
            End If
            txtCsCode.Focus()
        End If
    End Sub
    Private Sub dtpVoucherDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpVoucherDate.ValueChanged
        txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
    End Sub
    ''' <summary>
    ''' Enter resolves a customer code: an empty box first opens the party list as a dialog, then
    ''' the code is looked up in Party_Mas and its details fill the customer fields.
    ''' </summary>
    Private Sub txtCsCode_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsCode.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtCsCode.Text = "" Then
                ' The party form is opened with an empty FilterCode and ProcedureName set to
                ' PHELP, and the chosen code is read back from LCode after the dialog closes.
                ' ProcedureName is overwritten here, so the voucher type must already be held in
                ' cVType from Load.
                FilterCode = ""
                ProcedureName = "PHELP"
                Using childGrid As New masParty
                    childGrid.ShowDialog()
                End Using
                txtCsCode.Text = LCode
            End If
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDb.OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@PrCode", txtCsCode.Text & "")
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                CurrDr.Read()
                txtCsName.Text = CurrDr.Item("Pr_Name")
                ' These columns go through ToString, which turns a database NULL into an empty
                ' string.
                txtCsAddress.Text = CurrDr.Item("Pr_Address").ToString
                txtCsCity.Text = CurrDr.Item("City_Name").ToString
                txtCsPin.Text = CurrDr.Item("City_Pin").ToString
                txtCsPhone.Text = CurrDr.Item("Pr_Phone").ToString
                dgvSale.Focus()
                ' A new blank row is added only when the last row's first cell holds something,
                ' and an unset cell counts as empty. With no rows at all, indexing row -1 throws
                ' and the Catch adds the first row instead. Either way, the cursor lands on the
                ' first cell of the last row.
                Try
                    If dgvSale.Item(0, dgvSale.RowCount - 1).Value <> "" Then
                        dgvSale.Rows.Add()
                    End If
                Catch ex As Exception
                    dgvSale.Rows.Add()
                End Try
                dgvSale.CurrentCell = dgvSale.Item(0, dgvSale.Rows.Count - 1)
                dgvSale.Rows(dgvSale.Rows.Count - 1).Cells(0).Selected = True
            Else
                ' For an unknown code, the reader and connection are closed and focus goes back to
                ' the code box, leaving the customer fields as they were.
                MsgBox("No Customer available.")
                CurrDr.Close()
                CurrConn.Close()
                txtCsCode.Focus()
                Exit Sub
            End If
            ' The connection is closed after each lookup and reopened on demand by the State
            ' check, the same check GetRefNumber uses.
            CurrDr.Close()
            CurrConn.Close()
        End If
    End Sub
    ''' <summary>
    ''' Starts a new voucher: clears the entry fields and both grids, proposes the next reference
    ''' number, drops any pending ledger request and control number, and dates the voucher today.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Call ClearFields()
        dgvSale.Rows.Clear()
        dgvRecd.Rows.Clear()
        Call GetRefNumber()
        BillLedger = False
        xControlno = ""
        ' The date is set as text only, so dtpVoucherDate keeps its previous Value until a date is
        ' confirmed with Enter or picked.
        txtVoucherDate.Text = Format(Date.Now.Date, "dd/MM/yyyy")
        ' Flag 1 marks add mode, and cmdEdit_Click sets it to 2.
        Flag = 1 'Add
        txtRefNo.Focus()

    End Sub
    ''' <summary>
    ''' Only switches Flag to edit mode; no fields are reloaded here.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Flag = 2 'Edit
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' DeleteRecord runs only after a Yes answer, and the confirmation message follows once it
        ' returns.
        If MessageBox.Show("Do U Want to Delete the Record", "Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            Call DeleteRecord()
            MsgBox("Record Deleted...")
        End If
    End Sub

End Class
