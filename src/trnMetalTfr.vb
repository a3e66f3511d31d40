' Records stock transfer vouchers, which are numbered per voucher type and financial year. Loading
' the form starts a new voucher, numbered one past the highest existing number. Pressing Enter in
' the voucher number field looks that number up in Print_File: a match fills the header fields and
' both grids and switches the form to an existing voucher. Every query reuses the same CurrConn,
' CurrCmd and CurrDr objects, so each reader is closed before the next command runs. Flag is 1 for
' a new voucher and 2 for one loaded from the table.
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class trnMetalTfr
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataGridViewTextBoxColumn63 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn62 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn58 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn61 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn59 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn60 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column49 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column77 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn85 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn86 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdRemove As System.Windows.Forms.Button

    ''' <summary>
    ''' cVType is set first because GetVchrNo, MoveFields and FillGridItems all filter on it. With
    ''' AllowUserToAddRows off, grid rows appear only when this code calls Rows.Add.
    ''' </summary>
    Private Sub trnMetalTfr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cVType = "STOCK TRANSFER"

        If ScreenResOK Then
            Call Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If

        cmdAdd_Click(sender, e)
        ItemGrid.AllowUserToAddRows = False

    End Sub

    ''' <summary>
    ''' Centres Panel1 within the working area, using only 85% of its height. For example, a working
    ''' height of 1000 gives 850, so a 600-high panel gets Top = 125. The Double results are
    ''' converted to the Integer Left and Top values.
    ''' </summary>
    Sub Center_Form()
        Dim iScrWid As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        Dim iScrHt As Integer = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)

        Me.WindowState = Windows.Forms.FormWindowState.Maximized
        Panel1.Left = (iScrWid - Panel1.Width) / 2
        Panel1.Top = (iScrHt - Panel1.Height) / 2
    End Sub
    ''' <summary>
    ''' Puts the next free voucher number, as six zero-padded digits, into txtVoucherNo. Failures
    ''' are reported in a message box and not raised.
    ''' </summary>
    Private Sub GetVchrNo()
        Try
            ' x is reset so a failed or empty read cannot carry over an earlier value.
            x = 0
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("SELECT Max(VchrNo) as id from Consolidate_Trn WHERE VType=? And Fin_Yr=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", cVType)
            CurrCmd.Parameters.AddWithValue("?", FinYear & "")
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                While CurrDr.Read
                    Try
                        ' Max returns NULL when no voucher of this type and year exists yet, so x
                        ' becomes 0 and the first voucher is 000001.
                        x = IIf(Not IsDBNull(CurrDr!id), CurrDr!id, 0)
                    Catch ex As Exception
                        x = 0
                    End Try
                End While
                CurrDr.Close()
            End If
            x = x + 1
            txtVoucherNo.Text = x.ToString
            ' Right keeps only the last six characters, so 42 becomes "000042", and a number above
            ' 999999 would lose its leading digits.
            txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
        Catch ex As Exception
            MessageBox.Show(ex.Message & " Error in GetVchrNo.")
        End Try
    End Sub
    ''' <summary>
    ''' Resets the form for a new voucher. Fields and rows are cleared before numbering, and Flag =
    ''' 1 marks the voucher as new.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

        ClearFields()
        ItemGrid.Rows.Clear()
        GetVchrNo()
        txtVoucherDate.Text = Format(System.DateTime.Now.Date, "dd/MM/yyyy")
        txtVoucherNo.Focus()
        Flag = 1
        cmdSave.Enabled = True
    End Sub
    ''' <summary>
    ''' Blanking xControlNo stops a new voucher from keeping the control number of one loaded
    ''' earlier. The grids and the date picker are not reset here.
    ''' </summary>
    Private Sub ClearFields()
        xControlNo = ""
        txtVoucherNo.Clear()
        txtVoucherDate.Clear()
        txtCsCode.Text = ""
        txtCsName.Clear()
        txtCsAddress.Clear()
        txtCsCity.Clear()
        txtCsPin.Clear()
        txtCsPhone.Clear()
        txtGross.Clear()
    End Sub
    Private Sub txtVoucherNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherNo.KeyPress
        If e.KeyChar = Chr(13) Then
            Call MoveFields()
            txtVoucherDate.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Loads an existing voucher whose number matches the typed one. When nothing matches, the
    ''' header fields keep their values and Flag is unchanged, but FillGridItems still runs and
    ''' leaves both grids empty.
    ''' </summary>
    Private Sub MoveFields()
        ' Padding the number (for example "42" to "000042") makes it match the stored six-digit
        ' form used in the WHERE clause.
        txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Print_File WHERE Vchrno=? And Vtype=? And Fin_Yr=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
        CurrCmd.Parameters.AddWithValue("?", cVType)
        CurrCmd.Parameters.AddWithValue("?", FinYear & "")
        CurrDr = CurrCmd.ExecuteReader

        If CurrDr.HasRows Then

            ' Every row of the voucher carries the same header data, so the header is taken from
            ' the first row only.
            CurrDr.Read()
            Flag = 2
            xControlNo = (CurrDr!Cno.ToString)
            txtVoucherDate.Text = Format(CurrDr!Vchrdt, "dd/MM/yyyy")
            dtpVoucherDate.Value = DateValue(CurrDr!Vchrdt)
            txtCsCode.Text = CurrDr!Pr_Code.ToString
            txtCsName.Text = CurrDr!Pr_Name.ToString
            txtCsAddress.Text = CurrDr!Pr_Address.ToString
            txtCsCity.Text = CurrDr!City_Name.ToString
            txtCsPin.Text = CurrDr!City_Pin.ToString
            txtCsPhone.Text = CurrDr!Pr_Phone.ToString
            txtGross.Text = CurrDr!Cn_Gross.ToString

            ' Saving stays disabled for a loaded voucher until cmdAdd_Click turns it back on.
            cmdSave.Enabled = False

        End If
        CurrDr.Close()

        FillGridItems()

    End Sub

    ''' <summary>
    ''' Runs the same Print_File query again and writes one grid row per record. The counter i
    ''' indexes the same row in ItemGrid and DeleteGrid.
    ''' </summary>
    Private Sub FillGridItems()
        i = 0
        ItemGrid.Rows.Clear()
        DeleteGrid.Rows.Clear()

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Print_File WHERE Vchrno=? And Vtype=? And Fin_Yr=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
        CurrCmd.Parameters.AddWithValue("?", cVType)
        CurrCmd.Parameters.AddWithValue("?", FinYear & "")
        CurrDr = CurrCmd.ExecuteReader

        While CurrDr.Read()
            ItemGrid.Rows.Add()
            ItemGrid.Item(0, i).Value = CurrDr!Itm_Name.ToString
            ItemGrid.Item(1, i).Value = CurrDr!Itm_Pack.ToString
            ItemGrid.Item(2, i).Value = CurrDr!Tr_Metal.ToString
            ItemGrid.Item(3, i).Value = CurrDr!Tr_Qiss.ToString
            ItemGrid.Item(4, i).Value = CurrDr!Tr_Wiss.ToString
            ItemGrid.Item(5, i).Value = CurrDr!Tr_Purity.ToString
            ItemGrid.Item(6, i).Value = CurrDr!Tr_Wstg.ToString
            ItemGrid.Item(7, i).Value = CurrDr!Tr_PureWIss.ToString
            ItemGrid.Item(8, i).Value = CurrDr!Tr_TrdCp.ToString
            ItemGrid.Item(9, i).Value = CurrDr!Tr_RatePer.ToString
            ' Column 10 is never filled from the table.
            ItemGrid.Item(11, i).Value = CurrDr!Itm_Code.ToString
            ItemGrid.Item(12, i).Value = CurrDr!BatchId.ToString
            ItemGrid.Item(13, i).Value = CurrDr!TR_CP.ToString
            ItemGrid.Item(14, i).Value = CurrDr!BatchPureWt.ToString
            ItemGrid.Item(15, i).Value = CurrDr!BatchWt.ToString
            ItemGrid.Item(16, i).Value = CurrDr!BatchQty.ToString
            ' DeleteGrid keeps each stored row's item code, quantity, weights, serial number and
            ' batch values as they were read from Print_File.
            DeleteGrid.Rows.Add()
            DeleteGrid.Item(0, i).Value = CurrDr!Itm_Code.ToString
            DeleteGrid.Item(1, i).Value = CurrDr!Tr_Qiss.ToString
            DeleteGrid.Item(2, i).Value = CurrDr!Tr_Wiss.ToString
            DeleteGrid.Item(3, i).Value = CurrDr!Tr_PureWIss.ToString
            DeleteGrid.Item(4, i).Value = CurrDr!SrlNo.ToString
            DeleteGrid.Item(5, i).Value = CurrDr!BatchWt.ToString
            DeleteGrid.Item(6, i).Value = CurrDr!BatchPureWt.ToString
            DeleteGrid.Item(7, i).Value = CurrDr!BatchQty.ToString
            DeleteGrid.Item(8, i).Value = CurrDr!BatchId.ToString

            i = i + 1
        End While
        CurrDr.Close()

        ' Totals are recalculated only after both grids are fully filled.
        Call CalculateTotals()

    End Sub
    Private Sub dtpVoucherDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpVoucherDate.ValueChanged
        ' Keeps the text box in step with the picker, in the same dd/MM/yyyy format used
        ' elsewhere.
        Me.txtVoucherDate.Text = Format(Me.dtpVoucherDate.Value, "dd/MM/yyyy")

    End Sub
    ''' <summary>
    ''' ConvertDate reports through ReturnDate and xValidDate. If xValidDate is not a date, focus
    ''' stays on the field and the cursor does not move on to the customer code.
    ''' </summary>
    Private Sub txtVoucherDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherDate.KeyPress
        If e.KeyChar = Chr(13) Then
            Call ConvertDate(txtVoucherDate.Text)
            txtVoucherDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpVoucherDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtVoucherDate.Focus()
                Exit Sub
            End If

            txtCsCode.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Enter loads the customer. A blank code first opens the masParty lookup dialog with
    ''' FilterCode and ProcedureName set, then takes the chosen code from LCode.
    ''' </summary>
    Private Sub txtCsCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsCode.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtCsCode.Text = "" Then
                FilterCode = "006"
                ProcedureName = "PHELP"
                Using masForm As New masParty : masForm.ShowDialog() : End Using
                txtCsCode.Text = LCode
            End If

            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", txtCsCode.Text)
            CurrDr = CurrCmd.ExecuteReader

            If CurrDr.HasRows Then
                CurrDr.Read()
                ' This is the only field here read without ToString, so a NULL name is not turned
                ' into an empty string.
                txtCsName.Text = CurrDr!Pr_Name
                txtCsAddress.Text = CurrDr!Pr_Address.ToString
                txtCsCity.Text = CurrDr!City_Name.ToString
                txtCsPin.Text = CurrDr!City_Pin.ToString
                txtCsPhone.Text = CurrDr!Pr_Phone.ToString
            Else
                ' The reader is closed on both branches, so the shared command can run again on
                ' the next Enter.
                CurrDr.Close()
                MsgBox("No Customer available.")
                txtCsCode.Focus()
                Exit Sub
            End If
            CurrDr.Close()

            ' Makes sure there is a blank row ready for item entry. An empty grid gets one row,
            ' and a new row is added if the last row's first cell holds text. If reading that cell
            ' throws, a row is added anyway.
            If ItemGrid.RowCount = 0 Then
                ItemGrid.Rows.Add()
            End If
            ItemGrid.Focus()
            Try
                If ItemGrid.Item(0, ItemGrid.RowCount - 1).Value <> "" Then
                    ItemGrid.Rows.Add()
                End If
            Catch ex As Exception
                ItemGrid.Rows.Add()
            End Try

            ' The cursor goes to the first cell of the last row, which is the blank row just made
            ' ready.
            ItemGrid.CurrentCell = ItemGrid.Item(0, ItemGrid.Rows.Count - 1)
            ItemGrid.Rows(ItemGrid.Rows.Count - 1).Cells(0).Selected = True
        End If
    End Sub
    ''' <summary>
    ''' The Enter handlers from here on move focus through the customer fields in order: name,
    ''' address, city, pin, phone.
    ''' </summary>
    Private Sub txtCsName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsName.KeyPress
        If e.KeyChar = Chr(13) Then
            txtCsAddress.Focus()
        End If
    End Sub

    Private Sub txtCsAddress_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsAddress.KeyPress
        If e.KeyChar = Chr(13) Then
            txtCsCity.Focus()
        End If
    End Sub

    Private Sub txtCsCity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsCity.KeyPress
        If e.KeyChar = Chr(13) Then
            txtCsPin.Focus()
        End If
    End Sub

    Private Sub txtCsPin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCsPin.KeyPress
        If e.KeyChar = Chr(13) Then
            txtCsPhone.Focus()
        End If
    End Sub

End Class
