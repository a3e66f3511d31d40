' Prepares the purchase voucher form when it opens and handles its first entry steps. Load centres
' the panel or switches to auto-scrolling depending on ScreenResOK, then resets the form through
' cmdAdd_Click. If a ledger has asked to show a voucher, Load then loads it through MoveFields.
' GetRefNumber proposes the next voucher number for the current voucher type and financial year.
' Pressing Enter moves focus from the reference number to the date and then to the customer code,
' and the date box and date picker keep each other in step.
Imports System.IO.File
Imports System.Data.OleDb
Partial Public Class trnKachhiPurchaseWS
    Inherits System.Windows.Forms.Form

    Private Sub trnKachhiPurchaseWS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ScreenResOK = True Then
            Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        cVType = ProcedureName

        ' A ledger's request to show a voucher is kept across cmdAdd_Click, which clears it.
        Dim xBillLedger As Boolean = BillLedger
        cmdAdd_Click(sender, e)
        If xBillLedger = True Then
            BillLedger = True
            ' BillLedger is true only for the length of this MoveFields call, so later calls see
            ' it cleared.
            MoveFields()
            BillLedger = False
        End If
    End Sub

    Sub Center_Form()
        Dim screenWidth As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' The height is cut by 15% of the working area, so the panel is centred in the upper part
        ' of the screen. For example, a height of 1000 becomes 850.
        Dim screenHeight As Integer = _
            Screen.PrimaryScreen.WorkingArea.Size.Height - _
            (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)
        Me.WindowState = FormWindowState.Maximized
        ' Screen width 1366 and panel width 1000 give Left = 183.
        Panel1.Left = (screenWidth - Panel1.Width) / 2
        Panel1.Top = (screenHeight - Panel1.Height) / 2
    End Sub

    Private Sub dgvPurchase_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgvPurchase.RowPostPaint
        Dim strRowNumber As String = (e.RowIndex + 1).ToString()
        Dim size As SizeF = e.Graphics.MeasureString(strRowNumber, Me.Font)
        ' The header only ever grows, to the number's width plus 20 pixels of padding. Wider
        ' numbers such as 100 widen it, and it never shrinks back.
        If dgvPurchase.RowHeadersWidth < Convert.ToInt32((size.Width + 20)) Then
            dgvPurchase.RowHeadersWidth = Convert.ToInt32((size.Width + 20))
        End If
        Dim b As Brush = SystemBrushes.ControlText
        ' The row number is drawn 15 pixels in from the row's left edge and centred vertically in
        ' the row.
        e.Graphics.DrawString(strRowNumber, Me.Font, b, e.RowBounds.Location.X + 15, e.RowBounds.Location.Y + ((e.RowBounds.Height - size.Height) / 2))
    End Sub

    Private Sub ClearFields()
        txtVoucherDate.Clear()
        txtCsCode.Text = ""
        txtCsName.Clear()
        txtCsAddress.Clear()
        txtCsCity.Clear()
        txtCsPin.Clear()
        txtCsPhone.Clear()
        txtFineSilverToRec.Text = "0"
        txtMakingCharge.Text = "0"
        txtFineSilverRecd.Text = "0"
        txtOldFineSilver.Text = "0"
        txtOldLabour.Text = "0"
        txtOldAmount.Text = "0"
        txtTotalFineSilver.Text = "0"
        txtSilverRate.Text = "0"
        txtCashDep.Text = "0"
        txtFinalTotal.Text = "0"
        txtLessSilver.Text = "0"
        txtLessLabour.Text = "0"
        txtNetLabour.Text = "0"
        txtTotalAmt.Text = "0"
        txtSilverWtforLabour.Text = "0"
        txtLabourAmt.Text = "0"
        txtTotalSilverToAdjust.Text = "0"
    End Sub

    Private Sub GetRefNumber()
        Dim RefNo As Integer = 0

        Try
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            ' OleDb binds the ? placeholders by position, so the parameters must be added in the
            ' order VType, then FIN_YR. The names given to AddWithValue are not used for binding.
            strSQL = "Select Max(Vchrno) as ID FROM Consolidate_Trn WHERE VType=? " & _
                " And FIN_YR=?"
            CurrCmd = New OleDbCommand(strSQL, CurrConn)
            CurrCmd.Parameters.AddWithValue("@VType", cVType)
            CurrCmd.Parameters.AddWithValue("@FinYr", FinYear)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                ' Max returns one NULL row when no vouchers match, so the count restarts at 0 and
                ' the first voucher number becomes 1.
                RefNo = IIf(Not IsDBNull(CurrDr!ID), CurrDr!ID, 0)
            Else
                RefNo = 0
            End If
            RefNo = RefNo + 1
            txtRefNo.Text = RefNo.ToString
            If CurrDr.IsClosed = False Then CurrDr.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message & " Error in GetRefNo.")
        End Try
    End Sub

    Private Sub txtRefNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRefNo.KeyPress
        If e.KeyChar = Chr(13) Then
            MoveFields()
            txtVoucherDate.Focus()
        End If
    End Sub

    Private Sub txtVoucherDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ' ConvertDate leaves its results in ReturnDate and xValidDate, which are read right
            ' after the call.
            ConvertDate(txtVoucherDate.Text)
            txtVoucherDate.Text = ReturnDate
            ' If the date is invalid, focus stays on the date box and never reaches the customer
            ' code.
            If IsDate(xValidDate) Then
                dtpVoucherDate.Value = CDate(xValidDate)
            Else
                MsgBox("Eh? Error in date.")
                txtVoucherDate.Focus()
                Exit Sub
            End If
            txtCsCode.Focus()
        End If
    End Sub

    Private Sub dtpVoucherDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpVoucherDate.ValueChanged
        ' Setting the picker's value from the typed date also fires this handler, which rewrites
        ' the text in dd/MM/yyyy form.
        txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
    End Sub
End Class
