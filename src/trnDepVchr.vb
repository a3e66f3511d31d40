' Computes depreciation for each party in a chosen group and posts it as one journal voucher. The
' user enters a voucher date, a group code and a party code in that order, each confirmed with
' Enter. cmdOk then fills the grid from Party_Detail and Item_Trn, btnDep works out each row's
' depreciation into column 5, and cmdSave posts those amounts inside one transaction. Every
' handler shares the module-level CurrConn, CurrCmd and CurrDr, so each reader is closed before
' the next command runs. The help dialogs hand their picks back through ProcedureName, ccCode,
' LCode and LName.
Imports System.Data.OleDb
Imports System.Math

Public Class trnDepVchr
    ''' <summary>
    ''' Second reader and command, used for the Item_Trn loop so that CurrDr can stay open on
    ''' Party_Detail at the same time.
    ''' </summary>
    Private rDr As OleDbDataReader
    Private CMD As OleDbCommand

    Private Sub trnDepVchr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Center_Form()
    End Sub

    ''' <summary>
    ''' Maximizes the form and centres Panel1 in the full width and the top 85% of the working area;
    ''' with a height of 1000 and a panel height of 450, y is 850 and Top is 200.
    ''' </summary>
    Sub Center_Form()
        Dim x As Integer
        Dim y As Integer
        x = Screen.PrimaryScreen.WorkingArea.Size.Width
        y = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)
        Me.WindowState = FormWindowState.Maximized
        Me.Panel1.Left = (x - Me.Panel1.Width) / 2
        Me.Panel1.Top = (y - Me.Panel1.Height) / 2
    End Sub

#Region "GENERATE VoucherNo"
    ''' <summary>
    ''' Reads the last journal number for the company and year and shows the next one; nothing is
    ''' written back here, since cmdSave stores it.
    ''' </summary>
    Private Sub GetVchrNo()
        Dim VNo As Integer
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select JOURNALV_NO FROM ParamFile WHERE Company_Code=? And Financial_Year=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", CompCode)
        CurrCmd.Parameters.AddWithValue("?", FinYear)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            VNo = Val(CurrDr!JOURNALV_NO.ToString)
        End If
        ' With no ParamFile row VNo stays 0, so the first voucher becomes 0000000001.
        VNo = VNo + 1
        txtVoucherNo.Text = VNo.ToString
        ' Pads to ten digits, so a stored 41 shows as 0000000042; only the rightmost ten
        ' characters are kept.
        txtVoucherNo.Text = Microsoft.VisualBasic.Right("0000000000" & Trim(txtVoucherNo.Text), 10)
        If CurrDr.IsClosed = False Then CurrDr.Close()
    End Sub
#End Region

#Region "VOUCHER DATE"
    ''' <summary>
    ''' On Enter, relies on ConvertDate leaving ReturnDate and xValidDate set; the date must lie
    ''' between FinStart and FinEnd before focus moves on to the group code.
    ''' </summary>
    Private Sub txtVoucherDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtVoucherDate.Text)
            txtVoucherDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                ' Setting the picker fires its ValueChanged handler, which rewrites the text box
                ' as dd/MM/yyyy.
                dtpVoucherDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.") : txtVoucherDate.Focus() : Exit Sub
            End If
            If dtpVoucherDate.Value < FinStart Or dtpVoucherDate.Value > FinEnd Then
                MsgBox("Crossing Financial Year Limitations. Please Check?") : Exit Sub
            End If
            txtGrpCode.Focus()
        End If
    End Sub

    Private Sub dtpInvDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpVoucherDate.ValueChanged
        txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
    End Sub
#End Region

#Region "GRP CODE"
    ''' <summary>
    ''' On Enter with an empty code, opens SelectHelp in GROUP mode and takes the picked code from
    ''' ccCode. Either way the code is then checked against Group_mas.
    ''' </summary>
    Private Sub txtGrpCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrpCode.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtGrpCode.Text = "" Then
                ProcedureName = "GROUP"
                Using ObjHelp As New SelectHelp
                    ObjHelp.ShowDialog()
                End Using
                txtGrpCode.Text = ccCode
            End If
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("Select * FROM Group_mas WHERE Grp_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", txtGrpCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                txtGrpName.Text = CurrDr!Grp_Name
                ' The shared reader is closed in both branches before focus moves, so the next
                ' handler can run its own command on CurrConn.
                If CurrDr.IsClosed = False Then CurrDr.Close()
                txtPrCode.Focus()
            Else
                If CurrDr.IsClosed = False Then CurrDr.Close()
                MessageBox.Show("No Code Exist")
                txtGrpCode.Clear()
                txtGrpName.Clear()
                txtGrpCode.Focus()
            End If
        End If
    End Sub
#End Region


#Region "Dep Code"
    ''' <summary>
    ''' Same lookup pattern for the party: an empty code opens masParty, which returns LCode and
    ''' LName, and ProcedureName and FilterCode are reset afterwards. Escape clears the picks and
    ''' closes the form.
    ''' </summary>
    Private Sub txtPrCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrCode.KeyPress
        Try
            If e.KeyChar = vbCr Then
                If txtPrCode.Text = "" Then
                    ProcedureName = "PHELP"
                    FilterCode = ""
                    Using frmParty As New masParty
                        frmParty.ShowDialog()
                    End Using
                    txtPrCode.Text = LCode
                    txtPrName.Text = LName
                    ProcedureName = ""
                    FilterCode = ""
                End If
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                CurrCmd = New OleDbCommand("Select * FROM Party_Detail WHERE Pr_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", txtPrCode.Text)
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    ' LCode keeps the typed text, and the box then takes the stored Pr_Code.
                    LCode = txtPrCode.Text
                    txtPrCode.Text = CurrDr!Pr_Code.ToString
                    txtPrName.Text = CurrDr!Pr_Name.ToString
                    If CurrDr.IsClosed = False Then CurrDr.Close()
                    cmdOk.Focus()
                Else
                    If CurrDr.IsClosed = False Then CurrDr.Close()
                    MessageBox.Show("No Code Exist")
                    txtPrCode.Clear() : txtPrCode.Focus() : Exit Sub
                End If
            End If
            If e.KeyChar = Chr(27) Then
                LCode = ""
                LName = ""
                txtPrCode.Clear() : txtPrName.Text = ""
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Rebuilds the grid, one row per party in the group. Column 0 is the name, 1 the code, 2 the
    ''' last date, 3 the worth, 4 the rate, 5 the depreciation and 6 the days; ind tracks the row
    ''' just added.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim ind As Integer = 0
        dgv.Rows.Clear()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select * FROM Party_Detail WHERE Grp_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", txtGrpCode.Text)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            dgv.Rows.Add()
            dgv(0, ind).Value = CurrDr!Pr_Name
            dgv(1, ind).Value = CurrDr!Pr_Code
            Dim PrCode As String
            Dim BalDR, BalCR As Double
            Dim BuyVal As Double
            BalDR = Val(CurrDr!Pr_ObalDr.ToString)
            BalCR = Val(CurrDr!Pr_ObalCr.ToString)
            ' Worth starts as the debit plus credit opening balance and is replaced below only
            ' when purchases add up to more than zero.
            dgv(3, ind).Value = BalDR + BalCR
            PrCode = CurrDr!Pr_Code
            BuyVal = 0
            CMD = New OleDbCommand("Select * FROM Item_Trn WHERE Pr_Code=?", CurrConn)
            CMD.Parameters.AddWithValue("?", PrCode)
            rDr = CMD.ExecuteReader
            While rDr.Read
                ' Sums quantity times rate over the party's Item_Trn rows; for example, 10 at 50
                ' and 5 at 20 give 600.
                BuyVal = BuyVal + (Val(rDr!Tr_Qrec) * Val(rDr!Tr_TrdCp))
                ' Each transaction row overwrites columns 2 and 6, so the grid ends with the date
                ' and day count of the last row the reader returns.
                dgv(2, ind).Value = Format(rDr!VchrDt, "dd/MM/yyyy")
                Try
                    Dim ADate As Date
                    Dim pDate1 As Date
                    ADate = dtpVoucherDate.Value
                    pDate1 = rDr!VchrDt
                    Dim days As Long
                    ' Counts days from the transaction date to the voucher date. A failed date
                    ' conversion is swallowed, leaving column 6 unchanged.
                    days = DateDiff("d", pDate1, ADate)
                    dgv(6, ind).Value = days


                Catch ex As Exception

                End Try
            End While
            rDr.Close()
            If BuyVal > 0 Then
                dgv(3, ind).Value = BuyVal
            End If
            ' Every row gets a fixed rate of 30 percent, which btnDep reads back from column 4.
            dgv(4, ind).Value = "30"
            ind = ind + 1
        End While
        If CurrDr.IsClosed = False Then CurrDr.Close()
    End Sub
    ''' <summary>
    ''' Draws the 1-based row number in each row header and widens the header to the text width plus
    ''' 20 when needed.
    ''' </summary>
    Private Sub dgv_RowPostPaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgv.RowPostPaint
        Dim strRowNumber As String = (e.RowIndex + 1).ToString()
        Dim size As SizeF = e.Graphics.MeasureString(strRowNumber, Me.Font)
        If dgv.RowHeadersWidth < Convert.ToInt32((size.Width + 20)) Then
            dgv.RowHeadersWidth = Convert.ToInt32((size.Width + 20))
        End If
        Dim b As Brush = SystemBrushes.ControlText
        e.Graphics.DrawString(strRowNumber, Me.Font, b, e.RowBounds.Location.X + 15, e.RowBounds.Location.Y + ((e.RowBounds.Height - size.Height) / 2))

    End Sub
    ''' <summary>
    ''' Refreshes the voucher number, then computes depreciation as worth times rate over 100,
    ''' rounded to two places. When days is positive it becomes a rounded daily amount times days:
    ''' 600 at 30 gives 180, 180/365 rounds to 0.49, and 73 days gives 35.77. Zero or blank days
    ''' keep the full yearly 180.
    ''' </summary>
    Private Sub btnDep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDep.Click
        Call GetVchrNo()
        Dim i As Integer
        Dim Dep, Wrth, days, DRate As Double
        For i = 0 To ((dgv.RowCount - 1))
            Wrth = Val(dgv(3, i).Value)
            DRate = Val(dgv(4, i).Value)
            Dep = Wrth * DRate / 100
            Dep = Round(Dep, 2)
            days = Val(dgv(6, i).Value)


            If days > 0 Then

                Dep = Round(Dep / 365, 2)
                Dep = Round(Dep * days, 2)
                Dep = Round(Dep, 2)
            End If
            dgv(5, i).Value = Dep

        Next


    End Sub
    ''' <summary>
    ''' Fetches the voucher number again, reopens CurrConn from CurrString and begins a transaction.
    ''' CurrCmd, last built by GetVchrNo, is reused for the ParamFile update and every ledger
    ''' insert, so they commit or roll back together.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        'SERIAL NO...
        Call GetVchrNo()
        Dim i As Integer
        Dim Amt, AmtDr, AmtCr, TotAmt As Double
        TotAmt = 0
        Dim PrCode, xControlNo As String
        ' Dates are inlined as MM/dd/yyyy text rather than passed as parameters.
        Dim VDate As String = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")
        Dim VSysDate As String = Format(Date.Now, "MM/dd/yyyy")

        ' The control number joins FinYear, CompCode, the voucher number and Dep, and is stored as
        ' CNO on every ledger line.
        xControlNo = FinYear & CompCode & txtVoucherNo.Text & "Dep"
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans
        ' UPDATE PARAMETER FILE
        CurrCmd.Parameters.Clear()
        CurrCmd.CommandText = "Update ParamFile Set JOURNALV_NO=? WHERE Company_Code=? And Financial_Year=?"
        CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
        CurrCmd.Parameters.AddWithValue("?", CompCode)
        CurrCmd.Parameters.AddWithValue("?", FinYear)
        CurrCmd.CommandType = CommandType.Text
        CurrCmd.ExecuteNonQuery()
        Try
            For i = 0 To dgv.RowCount - 1
                ' Only rows whose column 5 amount is positive post a credit line, using the row
                ' index as SLNO; TotAmt sums those credits for the balancing line.
                Amt = dgv(5, i).Value
                AmtCr = Amt : AmtDr = 0 : PrCode = dgv(1, i).Value
                If AmtCr > 0 Then TotAmt = TotAmt + AmtCr
                'For Savings...
                If AmtCr > 0 Then
                    ' GotPaPa runs for each party before its insert, and GroupCode is read after
                    ' it.
                    GotPaPa(PrCode)
                    CurrCmd.Parameters.Clear()
                    CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,User_id,Entry_Type) VALUES (?, ?, '" & VDate & "', '" & "JOURNAL VOUCHER" & "', ?, ?, ?, '" & VDate & "', " & AmtDr & ", " & AmtCr & " ,'-', ?,'-','-'," & i & ",'0','" & VDate & "','N',?,'STAG')"
                    CurrCmd.Parameters.AddWithValue("?", CompCode)
                    CurrCmd.Parameters.AddWithValue("?", xControlNo)
                    CurrCmd.Parameters.AddWithValue("?", GroupCode)
                    CurrCmd.Parameters.AddWithValue("?", PrCode)
                    CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
                    CurrCmd.Parameters.AddWithValue("?", FinYear)
                    CurrCmd.Parameters.AddWithValue("?", UserName)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                End If
            Next
            'LAST LINE ENTRY...
            AmtCr = 0 : AmtDr = TotAmt
            GotPaPa(txtPrCode.Text)
            CurrCmd.Parameters.Clear()
            CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,User_id,Entry_Type) VALUES (?, ?, '" & VDate & "', '" & "JOURNAL VOUCHER" & "', ?, ?, ?, '" & VDate & "', " & AmtDr & ", " & AmtCr & " ,'-', ?,'-','-'," & i & ",'0','" & VDate & "','N',?,'STAG')"
            CurrCmd.Parameters.AddWithValue("?", CompCode)
            CurrCmd.Parameters.AddWithValue("?", xControlNo)
            CurrCmd.Parameters.AddWithValue("?", GroupCode)
            CurrCmd.Parameters.AddWithValue("?", txtPrCode.Text)
            CurrCmd.Parameters.AddWithValue("?", txtVoucherNo.Text)
            CurrCmd.Parameters.AddWithValue("?", FinYear)
            CurrCmd.Parameters.AddWithValue("?", UserName)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            ' Commits, then closes the connection and the form.
            CurrTrans.Commit()
            Console.WriteLine("The records has been saved.")
            CurrConn.Close()
            MsgBox("Saved...")
            Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' Rolling back also undoes the ParamFile number update made at the start of the
            ' transaction.
            CurrTrans.Rollback() : CurrConn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Closes the form without saving.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

End Class
