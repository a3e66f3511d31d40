' Windows form for entering, browsing, editing, deleting and printing journal vouchers, whose
' lines are saved into Ledger_Trn and loaded from Party_Ledger. The Flag field sets the mode:
' cmdAdd_Click sets 1 and takes the next number from ParamFile, while loading an existing voucher
' through GridValue sets 2. Lines are typed into the grid, party codes are checked against
' Party_Mas, and CheckAmount rebuilds the debit and credit totals from the grid. Saving checks
' that the totals agree and that the date falls inside the financial year. It then replaces any
' old lines, logs the change to ModifyCons and inserts the new lines under one control number,
' Cno, in a single transaction. All database work goes through the shared CurrConn, CurrCmd and
' CurrDr objects, which each handler opens and closes as it goes.
Imports System.Data.OleDb
Public Class trnJournalVoucher
    ''' <summary>
    ''' Voucher type copied from the global VchrType on load and on each new voucher. It is written
    ''' to ModifyCons and the print table, and when it is "CONTRA ENTRY" it limits which party
    ''' groups the grid accepts.
    ''' </summary>
    Dim cVtype As String
    Dim CurrentDate As String
    Dim VoucherDate As String
    Dim xCanc As String
    Dim d1 As String
    Dim d2 As String
    Dim d3 As String
    ''' <summary>
    ''' Mode switch for the form: 1 while a new voucher is being entered (set by cmdAdd_Click) and 2
    ''' once an existing voucher is loaded or cmdEdit_Click is pressed. Saving uses it to choose
    ''' between taking a fresh number and replacing the stored lines.
    ''' </summary>
    Dim Flag As String
    Dim SaveFlag As String
    Dim xAddZero As String
    Dim xGrpCode As String
    ''' <summary>
    ''' Last voucher number read from ParamFile. It is a field, so it keeps its value between calls
    ''' to GetVchrNo.
    ''' </summary>
    Dim x As Integer
    ''' <summary>
    ''' Local copy of the global BillLedger flag, taken on load. While it is True, the form closes
    ''' after a save, delete or print instead of starting a new voucher.
    ''' </summary>
    Dim xBillLedger As Boolean
    ''' <summary>
    ''' Control number shared by all stored lines of one voucher. It is the key used for deleting
    ''' lines, deleting tag bills and rereading lines after a save.
    ''' </summary>
    Dim xControlNo As String
    Dim intTopRow As Integer
    ''' <summary>
    ''' Row and column of the grid cell that currently has focus. They are kept by Grid_CellEnter
    ''' and read by the key handlers.
    ''' </summary>
    Dim cRow As Integer
    Dim cCol As Integer
    Dim i As Integer
    Dim ModificationDate
    Dim Time
    Dim ModificationTime


    Private Sub trnJournalVoucher_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When ScreenResOK is True the form is maximized and its panel centred. Otherwise the form
        ' sizes itself to its contents and scrolls.
        If ScreenResOK = True Then
            Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        ' The global is cleared right after it is copied, so the next opening of this form starts
        ' in normal entry mode unless a caller sets BillLedger again.
        xBillLedger = BillLedger
        BillLedger = False
        Grid.AllowUserToAddRows = False
        Grid.Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point)
        Grid.RowHeadersDefaultCellStyle.Padding = New Padding(3)
        ' Opened from a bill ledger, the form loads the voucher named by LedgerBillNo in edit
        ' mode. Otherwise it starts a blank voucher with the next number.
        cVtype = VchrType
        If xBillLedger = True Then
            Flag = 2
            txtVoucherNo.Text = LedgerBillNo
            GridValue()
        Else
            cmdAdd_Click(sender, e)
        End If
    End Sub

    Public Sub Center_Form()
        Dim ScreenHeight, ScreenWidth As Integer
        ScreenWidth = (Screen.PrimaryScreen.WorkingArea.Size.Width)
        ' The usable height is the working area less 15%. With a 1000-pixel-high area and a
        ' 600-pixel panel, the height is 850 and Panel1.Top becomes 125.
        ScreenHeight = (Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15))
        Me.WindowState = FormWindowState.Maximized
        Panel1.Left = (ScreenWidth - Panel1.Width) / 2
        Panel1.Top = (ScreenHeight - Panel1.Height) / 2
    End Sub

    ''' <summary>
    ''' Shows the next journal voucher number as six zero-padded digits. It reads JOURNALV_NO from
    ''' ParamFile for the current company and year and adds one, so a stored 41 gives "000042". It
    ''' does not write the number back: cmdSave_Click updates ParamFile when a new voucher is saved.
    ''' </summary>
    Private Sub GetVchrNo()
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        CurrCmd = New OleDbCommand("Select JOURNALV_NO FROM ParamFile WHERE Company_Code=? And Financial_Year=?", CurrConn)
        AddText(CurrCmd, CompCode)
        AddText(CurrCmd, FinYear)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            ' With no matching row, x is not reset, so the result is one more than whatever x last
            ' held, or 000001 on a first call.
            x = Val(CurrDr.Item("JOURNALV_NO").ToString)
        End If
        x = x + 1
        txtVoucherNo.Text = x.ToString
        ' Right over the padded text keeps the last six characters, so "42" becomes "000042" and a
        ' seven-digit number loses its leading digit.
        txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
        If CurrDr.IsClosed = False Then CurrDr.Close()
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
    End Sub

    Private Sub Clear()
        txtVoucherNo.Clear()
        txtDebitAmt.Clear()
        txtCreditAmt.Clear()
    End Sub

    ''' <summary>
    ''' Every parameter is added under the name "?" and sent as a string. OleDb binds by position,
    ''' so the calls must follow the order of the ? marks in the SQL.
    ''' </summary>
    Private Sub AddText(ByVal Cmd As OleDbCommand, ByVal Value As Object)
        Cmd.Parameters.AddWithValue("?", Convert.ToString(Value))
    End Sub

    Private Sub txtVoucherno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherNo.KeyPress
        Try
            ' Enter on an empty number box starts a new voucher. Enter on a typed number loads
            ' that voucher, or leaves the grid empty if it does not exist. Escape closes the form.
            If e.KeyChar = Chr(13) Then
                If txtVoucherNo.Text = "" Then
                    cmdAdd_Click(sender, e)
                Else
                    GridValue()
                    txtVoucherDate.Focus()
                End If
            End If

            If e.KeyChar = Chr(27) Then
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the voucher whose number is in txtVoucherNo into the grid, one row per Party_Ledger
    ''' line in SLNO order. Column 0 gets the party code, 1 the name, 2 the debit, 3 the credit and
    ''' 4 the narration. Finding lines switches the form to edit mode (Flag 2) and remembers their
    ''' Cno for later saves and deletes. With no lines, the grid stays empty and focus moves to the
    ''' date.
    ''' </summary>
    Private Sub GridValue()
        ' Padding first makes "42" and "000042" find the same voucher.
        txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtVoucherNo.Text), 6)
        Try
            Grid.Rows.Clear()
            cRow = 0

            ' Totals start at 0 so the running sums below have a number to add to.
            txtDebitAmt.Text = 0
            txtCreditAmt.Text = 0
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("Select * FROM Party_Ledger WHERE Vchrno=? And VType='JOURNAL VOUCHER' And  Company_Code=? And Fin_Yr=? ORDER BY SLNO", CurrConn)
            AddText(CurrCmd, txtVoucherNo.Text)
            AddText(CurrCmd, CompCode)
            AddText(CurrCmd, FinYear)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                Flag = 2
                While CurrDr.Read
                    txtVoucherNo.Text = CurrDr.Item("Vchrno")
                    dtpVoucherDate.Value = CurrDr.Item("Vchrdt")
                    txtVoucherDate.Text = Format(CurrDr("Vchrdt"), "dd/MM/yyyy")
                    xControlNo = CurrDr.Item("Cno").ToString
                    txtDebitAmt.Text = Val(txtDebitAmt.Text) + CurrDr.Item("Ld_Amtdr")
                    txtCreditAmt.Text = Val(txtCreditAmt.Text) + CurrDr.Item("Ld_Amtdr")
                    Grid.Rows.Add()
                    Grid.Item(0, cRow).Value = CurrDr.Item("Pr_Code").ToString
                    Grid.Item(1, cRow).Value = CurrDr.Item("Pr_Name").ToString
                    Grid.Item(2, cRow).Value = CurrDr.Item("Ld_Amtdr").ToString
                    Grid.Item(3, cRow).Value = CurrDr.Item("Ld_Amtcr").ToString
                    Grid.Item(4, cRow).Value = CurrDr.Item("Ld_Nrtn").ToString
                    cRow = cRow + 1
                End While
                ' The totals are rebuilt from the grid's debit and credit columns, replacing the
                ' running sums made in the loop.
                CheckAmount()
            Else
                txtVoucherDate.Focus()
            End If
            If CurrDr.IsClosed = False Then CurrDr.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtVoucherDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVoucherDate.TextChanged
        ' The picker is updated only once a full ten-character date such as 05/11/2023 has been
        ' typed. The picker's ValueChanged handler writes it back in dd/MM/yyyy, so the box and
        ' the picker stay in step.
        If Len(txtVoucherDate.Text) = 10 Then
            ConvertDate(txtVoucherDate.Text)
            dtpVoucherDate.Value = xValidDate
        End If
    End Sub

    Private Sub dtpVoucherDate_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpVoucherDate.ValueChanged
        txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub txtVoucherDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter validates the typed date through ConvertDate. The box is replaced by
            ' ReturnDate and the picker takes xValidDate. If xValidDate is not a date, focus stays
            ' on the box.
            ConvertDate(txtVoucherDate.Text)
            txtVoucherDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpVoucherDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtVoucherDate.Focus()
                Exit Sub
            End If
            ' The date must lie between FinStart and FinEnd, both ends included. Otherwise the
            ' grid is not opened.
            If dtpVoucherDate.Value < FinStart Or dtpVoucherDate.Value > FinEnd Then
                MsgBox("Crossing Financial Year Limitations. Please Check?")
                Exit Sub
            End If
            Grid.Focus()
            ' A new voucher starts with one empty row. A loaded voucher keeps its rows and gets an
            ' extra empty row at the end for another line.
            If Flag = 1 Then
                Grid.Rows.Clear()
                Grid.Focus()
                Grid.Rows.Add()
                Grid.CurrentCell = Grid.Item(0, 0)
                Grid.Rows.Item(0).Cells(0).Selected = True
            Else
                Grid.Rows.Add()
                Grid.CurrentCell = Grid.Item(0, Grid.Rows.Count - 1)
                Grid.Rows.Item(Grid.Rows.Count - 1).Cells(0).Selected = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sums the debit (column 2) and credit (column 3) of every grid row into the total boxes and
    ''' numbers the row headers from 1. Val turns empty or non-numeric cells into 0, so for rows
    ''' 100/0 and 0/100 both totals become 100. cmdSave_Click relies on these boxes being current
    ''' before it compares them.
    ''' </summary>
    Private Sub CheckAmount()
        Dim DbAmt, CrAmt As Double
        Dim n As Integer
        Try
            For n = 0 To Grid.Rows.Count - 1
                DbAmt = DbAmt + Val(Grid.Item(2, n).Value)
                CrAmt = CrAmt + Val(Grid.Item(3, n).Value)
                Grid.Rows(n).HeaderCell.Value = (n + 1).ToString
                Grid.Rows(n).HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopRight
            Next
            txtDebitAmt.Text = DbAmt.ToString
            txtCreditAmt.Text = CrAmt.ToString

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub dtpVoucherDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' Resets the form for a new voucher. It clears the party filter globals, sets Flag 1, empties
    ''' the grid and totals, shows the next number and puts today's date into the picker and the
    ''' box.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        PartyType = ""
        FilterCode = ""
        Flag = 1
        Clear()
        cVtype = VchrType
        Grid.Rows.Clear()
        GetVchrNo()

        dtpVoucherDate.Value = Date.Now()
        txtVoucherDate.Text = String.Format("{0:dd/MM/yyyy}", dtpVoucherDate.Value.Date)
        txtVoucherNo.Focus()

    End Sub

    ''' <summary>
    ''' Only switches the mode to 2 and moves to the date. The lines already shown in the grid are
    ''' kept as they are.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Flag = 2
        txtVoucherDate.Focus()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim n As Integer
            Dim DbAmt, CrAmt As Double
            Dim VoucherDate As String
            Dim OldCodes As New System.Collections.Generic.List(Of String)

            ''Checking Debit and Credit Amount And also fianncial year limitations
            CheckAmount()
            SaveFlag = "YES"
            ' Both texts come from Double.ToString in CheckAmount. They are compared as Decimal
            ' values, so tiny Double differences such as 0.1 + 0.2 against 0.3 do not count.
            If CDec(CDbl(txtDebitAmt.Text)) <> CDec(CDbl(txtCreditAmt.Text)) Then
                MsgBox("Debit Amount And Credit Amount Not Matched. Please Check..")
                SaveFlag = "NO"
            End If
            ' The year check runs before the SaveFlag test, so a date outside the year stops the
            ' save even when the totals also differ.
            If DateValue(dtpVoucherDate.Value) < FinStart Or DateValue(dtpVoucherDate.Value) > FinEnd Then
                MsgBox("Crossing Financial Year Limitations. Please Check?")
                txtVoucherDate.Focus()
                Exit Sub
            End If
            ' end checking 
            If SaveFlag = "NO" Then
                MsgBox("Nothing to Save Here")
                Exit Sub
            End If

            ' Dates are put into the SQL text as literals in MM/dd/yyyy form, and the same string
            ' is kept in the VoucherDate field for ModificationEntries.
            VoucherDate = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")
            Me.VoucherDate = VoucherDate
            Dim TDate As String = Format(DateTime.Now, "MM/dd/yyyy")
            ' A new voucher takes its number again just before saving. This reads the stored
            ' number plus one, so the saved number can differ from the one shown when entry began.
            If Flag = 1 Then GetVchrNo()
            ' GetVchrNo leaves the connection closed. It is reopened here from CurrString so the
            ' transaction starts on a fresh connection.
            If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
            CurrConn.ConnectionString = CurrString
            CurrConn.Open()
            CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' CurrCmd is reused from the last query and bound to the transaction. Every command
            ' until the commit must run through it.
            CurrCmd.Connection = CurrConn
            CurrCmd.Transaction = CurrTrans
            If Flag = 2 Then
                ' The party codes of the old lines are kept so their balances can be corrected
                ' after the commit. This matters even for parties that no longer appear in the
                ' voucher.
                CurrCmd.CommandText = "SELECT Pr_Code FROM Ledger_Trn WHERE Vchrno=? And VType='JOURNAL VOUCHER' And  Company_Code=? And Fin_Yr=? "
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.Parameters.Clear()
                AddText(CurrCmd, txtVoucherNo.Text)
                AddText(CurrCmd, CompCode)
                AddText(CurrCmd, FinYear)
                CurrDr = CurrCmd.ExecuteReader
                While CurrDr.Read()
                    OldCodes.Add(CurrDr.Item("Pr_Code").ToString)
                End While
                CurrDr.Close()
                'Deleting Old Voucher Details entry
                CurrCmd.CommandText = "Delete from  Ledger_Trn WHERE Vchrno=? And VType='JOURNAL VOUCHER' And  Company_Code=? And Fin_Yr=? "
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.Parameters.Clear()
                AddText(CurrCmd, txtVoucherNo.Text)
                AddText(CurrCmd, CompCode)
                AddText(CurrCmd, FinYear)
                CurrCmd.ExecuteNonQuery()
                ' TimeOfDay.ToString gives text such as "14:07:33.1234567", and its first five
                ' characters, "14:07", are logged as the modification time.
                ModificationDate = String.Format("{0:MM/dd/yyyy}", Date.Today)
                Time = Date.Now.TimeOfDay.ToString

                ModificationTime = Time.Substring(0, 5)
                ' The change is logged inside the same transaction, so it is undone along with the
                ' line changes if the save fails.
                ModificationEntries("Modify")
            End If
            If Flag = 1 Then
                ' The counter in ParamFile is advanced only for new vouchers, to the number now
                ' shown.
                CurrCmd.CommandText = "Update ParamFile Set JOURNALV_NO=? WHERE Company_Code=? And Financial_Year=?"
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.Parameters.Clear()
                AddText(CurrCmd, txtVoucherNo.Text)
                AddText(CurrCmd, CompCode)
                AddText(CurrCmd, FinYear)
                CurrCmd.ExecuteNonQuery()
                CurrDate = Date.Now.Date
                ' The control number joins the year, company code, voucher number and "JV". For
                ' example, year "Y1", company "01" and voucher "000042" give "Y101000042JV".
                xControlNo = FinYear & CompCode & txtVoucherNo.Text & "JV"
            End If
            ' An edited voucher keeps the Cno read by GridValue. One is built here only if none
            ' was loaded.
            If xControlNo = "" Then xControlNo = FinYear & CompCode & txtVoucherNo.Text & "JV"
            Dim AdjustResult As New DialogResult
            AdjustResult = MessageBox.Show("Do you want to adjust amount against transactions ", "Adjust Amount", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            ' Each grid row becomes one Ledger_Trn line, and rows whose debit plus credit is 0 are
            ' skipped. SLNO takes the grid index n, so skipped rows leave gaps: rows 0 and 2 are
            ' stored with SLNO 0 and 2, and GridValue still reloads them in that order.
            For n = 0 To Grid.Rows.Count - 1
                DbAmt = 0
                CrAmt = 0
                Dim xPrCode As String = Grid.Item(0, n).Value
                DbAmt = Val(Grid.Item(2, n).Value)
                CrAmt = Val(Grid.Item(3, n).Value)
                Dim Narration As String
                Narration = Grid.Item(4, n).Value
                ' Apostrophes are removed from the narration before it is stored.
                Narration = Replace(Narration, "'", "")
                If CurrDr.IsClosed = False Then CurrDr.Close()
                If DbAmt + CrAmt <> 0 Then
                    ' GroupCode, used as GRP_CODE below, is read right after GotPaPa runs for this
                    ' party code.
                    GotPaPa(xPrCode)
                    ' The amounts, date and SLNO are joined into the SQL text. The other values
                    ' are bound to the ? marks in this order: company, Cno, group, party, voucher
                    ' number, year, narration, user.
                    CurrCmd.CommandText = "INSERT INTO Ledger_Trn (COMPANY_CODE,CNO,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,LD_FROM,FIN_YR,LD_CQ,LD_NRTN,LD_DISC,SLNO,LD_RECODT,LD_BOUNCE,User_id,Entry_Type) " & _
                                          "VALUES (?, ?, '" & VoucherDate & "', 'JOURNAL VOUCHER', ?, ?, ?, '" & VoucherDate & "', " & DbAmt & ", " & CrAmt & " ,'-', ?,'-',?," & n & ",'0','" & VoucherDate & "','N',?,'STAG')"
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.Parameters.Clear()
                    AddText(CurrCmd, CompCode)
                    AddText(CurrCmd, xControlNo)
                    AddText(CurrCmd, GroupCode)
                    AddText(CurrCmd, xPrCode)
                    AddText(CurrCmd, txtVoucherNo.Text)
                    AddText(CurrCmd, FinYear)
                    AddText(CurrCmd, Narration)
                    AddText(CurrCmd, UserName)
                    CurrCmd.ExecuteNonQuery()
                End If
            Next
            ' Balances are corrected after the commit, once per stored line and once per line the
            ' voucher held before. A party on two lines is corrected twice.
            CurrTrans.Commit()
            Console.WriteLine("The records has been saved.")
            CurrConn.Close()
            ' After the commit, the lines are read back by Cno on a new connection so that
            ' CorrectLedgerBalance sees the committed rows.
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("SELECT Cno,Pr_Code FROM Ledger_Trn WHERE Cno =? ", CurrConn)
            AddText(CurrCmd, xControlNo)
            CurrDr = CurrCmd.ExecuteReader
            While CurrDr.Read()
                CorrectLedgerBalance(CurrDr.Item("Pr_Code").ToString)
            End While
            CurrDr.Close()
            For Each OldCode As String In OldCodes
                CorrectLedgerBalance(OldCode)
            Next
            MsgBox("Record Save")
            ' From a bill ledger the form closes after saving. Otherwise it moves straight on to a
            ' new voucher.
            If xBillLedger = False Then
                cmdAdd_Click(sender, e)
            Else
                xBillLedger = False
                Me.Close()
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' After Commit the transaction's Connection is Nothing, so a failure in the balance
            ' correction does not try to roll back.
            If CurrTrans IsNot Nothing AndAlso CurrTrans.Connection IsNot Nothing Then CurrTrans.Rollback()
            CurrConn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Writes one ModifyCons row for the voucher shown, with EntryType stored as Reason and the
    ''' global DelRsn as DelReason. It runs on CurrCmd as it stands, so inside cmdSave_Click it
    ''' joins the open transaction. VoucherDate, ModificationDate and ModificationTime must be set
    ''' before the call.
    ''' </summary>
    Private Sub ModificationEntries(ByVal EntryType As String)
        strSQL = "INSERT INTO ModifyCons (Cno,Vtype,VDate,VchrNo,Modification_Date,Modification_Time,Modified_By,Reason,DelReason) " & _
                 "VALUES (?,?,'" & VoucherDate & "',?,'" & ModificationDate & "','" & ModificationTime & "',?,?,?)"
        CurrCmd.CommandText = strSQL
        CurrCmd.CommandType = CommandType.Text
        CurrCmd.Parameters.Clear()
        AddText(CurrCmd, xControlNo)
        AddText(CurrCmd, cVtype)
        AddText(CurrCmd, txtVoucherNo.Text)
        AddText(CurrCmd, UserName)
        AddText(CurrCmd, EntryType)
        AddText(CurrCmd, DelRsn)
        CurrCmd.ExecuteNonQuery()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            ' The ModifyCons row with Reason "DELETE" is written first on its own command, outside
            ' any transaction. The ledger lines are then removed through DeleteLedgerEntries.
            If MessageBox.Show("Do U Want to Delete the Record", "Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                ModificationDate = String.Format("{0:MM/dd/yyyy}", Date.Today)
                Time = Date.Now.TimeOfDay.ToString

                ModificationTime = Time.Substring(0, 5)
                VoucherDate = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")
                strSQL = "INSERT INTO ModifyCons (Cno,Vtype,VDate,VchrNo,Modification_Date,Modification_Time,Modified_By,Reason,DelReason) " & _
                         "VALUES (?,?,'" & VoucherDate & "',?,'" & ModificationDate & "','" & ModificationTime & "',?,'" & "DELETE" & "',?)"
                CurrCmd = New OleDbCommand(strSQL, CurrConn)
                AddText(CurrCmd, xControlNo)
                AddText(CurrCmd, cVtype)
                AddText(CurrCmd, txtVoucherNo.Text)
                AddText(CurrCmd, UserName)
                AddText(CurrCmd, DelRsn)
                CurrCmd.ExecuteNonQuery()

                ' DeleteLedgerEntries reports its own errors, so this handler goes on to reset or
                ' close the form even if that step fails.
                DeleteLedgerEntries()
            Else
                Exit Sub
            End If
            If xBillLedger = False Then
                cmdAdd_Click(sender, e)
            Else
                xBillLedger = False
                Me.Close()
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        Clear()
        cmdAdd_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Balances are corrected for each stored line of the voucher after those lines are deleted by
    ''' Cno. Tagbills_Trn rows with the same Cno are deleted even when no ledger lines exist.
    ''' </summary>
    Private Sub DeleteLedgerEntries()
        ' The party codes are read before the delete because CorrectLedgerBalance is called once
        ' per deleted line, after the rows are gone.
        Try
            Dim Pcode As String
            Dim Pcodes As New List(Of String)
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("Select * FROM Ledger_trn Where Cno=? ", CurrConn)
            AddText(CurrCmd, xControlNo)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                While CurrDr.Read
                    Pcodes.Add(CurrDr.Item("Pr_Code").ToString)
                End While
                CurrCmd = New OleDbCommand("Delete FROM Ledger_Trn Where Cno=?", CurrConn)
                AddText(CurrCmd, xControlNo)
                CurrCmd.ExecuteNonQuery()
                For Each Pcode In Pcodes
                    CorrectLedgerBalance(Pcode)
                Next
            End If
            CurrCmd = New OleDbCommand("Delete FROM Tagbills_Trn Where Cno=?", CurrConn)
            AddText(CurrCmd, xControlNo)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message & " Error in Delete Ledger")
        End Try
    End Sub


    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills Tempfile with the voucher for the JVPRINT report and opens the viewer. Tempfile on TCn
    ''' is emptied first, then one row is added per grid line with a non-zero amount. Each row
    ''' carries the company details, voucher number and date, party name, type and narration. The
    ''' debit and credit go into TN1 and TN2 as quoted text, and the viewer is given MainForm as its
    ''' MDI parent only when ScreenResOK is True.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Dim n As Integer
        Dim DbAmt, CrAmt As Double
        Dim AcCode As String
        Dim Narration As String
        If TCn.State = ConnectionState.Closed Then TCn.Open()
        TCmd = New OleDbCommand("Delete from Tempfile", TCn)
        TCmd.ExecuteNonQuery()

        For n = 0 To Grid.Rows.Count - 1
            DbAmt = 0
            CrAmt = 0
            AcCode = Grid.Item(0, n).Value
            DbAmt = Val(Grid.Item(2, n).Value)
            CrAmt = Val(Grid.Item(3, n).Value)
            Narration = Grid.Item(4, n).Value
            Narration = Replace(Narration, "'", "")
            If DbAmt + CrAmt <> 0 Then
                TCmd = New OleDbCommand("Insert into TempFile(TFLD0,TFLD1,TFLD2,TFLD3,TFLD4,TFLD5,TFLD6,TFLD7,TFLD8,TFLD9,TFLD10,TFLD11,TN1,TN2)" & _
                                        "Values(?,?,?,?,?,?,'-','-',?,'" & "-" & "',?,?,'" & DbAmt & "','" & CrAmt & "')", TCn)
                AddText(TCmd, CompName)
                AddText(TCmd, CompAddress)
                AddText(TCmd, CompDlNo)
                AddText(TCmd, CompGstNo)
                AddText(TCmd, txtVoucherNo.Text)
                AddText(TCmd, txtVoucherDate.Text)
                AddText(TCmd, Grid.Item(1, n).Value)
                AddText(TCmd, cVtype)
                AddText(TCmd, Narration)
                TCmd.ExecuteNonQuery()
            End If
        Next
        ' ReportName must be set before the viewer is created.
        ReportName = "JVPRINT"
        Dim f1 As New rptViewer
        If ScreenResOK = True Then
            f1.MdiParent = MainForm
        End If
        f1.Show()
        If xBillLedger = True Then
            xBillLedger = False
            Me.Close()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Loads the first journal voucher of the company and year in VchrNo order. If none exists, the
    ''' number box keeps its text and GridValue looks that number up.
    ''' </summary>
    Private Sub cmdTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTop.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select * FROM Party_Ledger WHERE VType='JOURNAL VOUCHER' And  Company_Code=? And Fin_Yr=? ORDER BY VchrNo", CurrConn)
        AddText(CurrCmd, CompCode)
        AddText(CurrCmd, FinYear)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
        End If
        If CurrDr.IsClosed = False Then CurrDr.Close()
        ' Right with a length of 10 leaves numbers of up to ten characters unchanged. GridValue
        ' then pads them to six digits.
        txtVoucherNo.Text = Microsoft.VisualBasic.Right(txtVoucherNo.Text, 10)
        GridValue()
    End Sub

    Private Sub cmdBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBottom.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' The same as cmdTop_Click, but in descending order, so the last voucher number is loaded.
        CurrCmd = New OleDbCommand("Select * FROM Party_Ledger WHERE VType='JOURNAL VOUCHER' And  Company_Code=? And Fin_Yr=? ORDER BY [VchrNo]Desc", CurrConn)
        AddText(CurrCmd, CompCode)
        AddText(CurrCmd, FinYear)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
        End If
        If CurrDr.IsClosed = False Then CurrDr.Close()
        txtVoucherNo.Text = Microsoft.VisualBasic.Right(txtVoucherNo.Text, 10)
        GridValue()
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        ' Val drops the padding, so "000042" becomes 41, and GridValue pads it back to "000041".
        ' From "000001" this gives "000000".
        txtVoucherNo.Text = Val(txtVoucherNo.Text) - 1
        txtVoucherNo.Text = Microsoft.VisualBasic.Right(txtVoucherNo.Text, 10)
        GridValue()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        txtVoucherNo.Text = Val(txtVoucherNo.Text) + 1
        txtVoucherNo.Text = Microsoft.VisualBasic.Right(txtVoucherNo.Text, 10)
        GridValue()
    End Sub
    Private Sub Grid_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellEnter
        ' Entering a cell clears the global EnterKey and records the cell position used by the key
        ' handlers.
        EnterKey = False
        cRow = e.RowIndex
        cCol = e.ColumnIndex
    End Sub
    Private Sub Grid_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellLeave

    End Sub

    ''' <summary>
    ''' Enter in column 1 with no party code opens the masParty dialog with ProcedureName "PHELP".
    ''' After it closes, LCode and LName fill columns 0 and 1, and the party's Grp_Code is looked
    ''' up. For a "CONTRA ENTRY" voucher only groups "001" and "002" pass, and any other group sends
    ''' the cursor back to the code cell. Enter in column 5 updates the totals and opens a new row.
    ''' </summary>
    Private Sub Grid_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Grid.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                Select Case cCol
                    Case 1
                        NotSelected = False
                        If Grid.Item(0, cRow).Value = "" Then
                            FilterCode = ""
                            ProcedureName = "PHELP"
                            Using f As New masParty
                                f.ShowDialog()
                            End Using
                            ProcedureName = ""
                            Grid.Item(0, cRow).Value = LCode
                            Grid.Item(1, cRow).Value = LName
                            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                            CurrCmd = New OleDbCommand("SELECT Pr_Code,Pr_Name,Grp_Code FROM Party_Mas WHERE Pr_Code=?", CurrConn)
                            AddText(CurrCmd, LCode)
                            CurrDr = CurrCmd.ExecuteReader
                            If CurrDr.HasRows Then
                                CurrDr.Read()
                                xGrpCode = CurrDr.Item("Grp_Code").ToString
                            End If
                            If CurrDr.IsClosed = False Then CurrDr.Close()
                            If cVtype = "CONTRA ENTRY" Then
                                If xGrpCode = "001" Or xGrpCode = "002" Then

                                Else
                                    MsgBox("Please enter only Bank or Cash")
                                    Grid.CurrentCell = Grid.Item(0, cRow)
                                    Exit Sub
                                End If
                            End If
                            Grid.CurrentCell = Grid.Item(2, cRow)
                        End If

                    Case 3

                    Case 4

                    Case 5
                        CheckAmount()
                        Grid.Rows.Add()
                        Grid.CurrentCell = Grid.Item(0, cRow + 1)

                End Select
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after each key. End saves the voucher. Escape in columns 0 or 1 moves to the save
    ''' button when rows exist. Delete in those columns clears the code and name. Enter in column 5
    ''' adds a row as in Grid_KeyPress.
    ''' </summary>
    Private Sub Grid_KeyUp(sender As Object, e As KeyEventArgs) Handles Grid.KeyUp
        If cCol = 5 And e.KeyCode = Keys.Enter Then
            CheckAmount()
            Grid.Rows.Add()
            Grid.CurrentCell = Grid.Item(0, cRow + 1)
        End If
        If e.KeyData = Keys.End Then
            cmdSave_Click(sender, e)
        End If
        If e.KeyData = Keys.Escape And (cCol = 0 Or cCol = 1) Then
            If NotSelected = False Then
                If Grid.Rows.Count > 0 Then
                    cmdSave.Focus()
                Else
                    txtVoucherNo.Focus()
                End If
            End If
        End If

        ' Any key released in column 1 while a code is present looks the code up in Party_Mas. An
        ' unknown code returns the cursor to column 0. A known code fills the name and moves to
        ' the debit column, except for a "CONTRA ENTRY" voucher, where the cursor stays put after
        ' the group check.
        If cCol = 1 And Grid.Item(0, cRow).Value <> "" Then
            LCode = Grid.Item(0, cRow).Value
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("SELECT Pr_Code,Pr_Name,Grp_Code FROM Party_Mas WHERE Pr_Code=?", CurrConn)
            AddText(CurrCmd, LCode)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                LName = CurrDr.Item("Pr_Name").ToString
                xGrpCode = CurrDr.Item("Grp_Code").ToString
            Else
                Grid.CurrentCell = Grid.Item(0, cRow)
                CurrDr.Close()
                Exit Sub
            End If
            Grid.Item(1, cRow).Value = LName
            If CurrDr.IsClosed = False Then CurrDr.Close()
            If cVtype = "CONTRA ENTRY" Then
                If xGrpCode <> "001" And xGrpCode <> "002" Then
                    MsgBox("Please enter only Bank or Cash")
                    Grid.CurrentCell = Grid.Item(0, cRow)
                End If
            Else
                Grid.CurrentCell = Grid.Item(2, cRow)
            End If
        End If
        If e.KeyData = Keys.Delete And (cCol = 0 Or cCol = 1) Then
            Grid.Item(0, cRow).Value = ""
            Grid.Item(1, cRow).Value = ""
        End If
    End Sub

    ''' <summary>
    ''' Removing a row does not update the total boxes. They change the next time CheckAmount runs,
    ''' which cmdSave_Click always does.
    ''' </summary>
    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        If Grid.CurrentRow IsNot Nothing Then Grid.Rows.Remove(Grid.CurrentRow)
        Grid.Focus()

    End Sub

    ''' <summary>
    ''' Clears the grid and shows the next voucher number from ParamFile, leaving the date as it
    ''' was.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Grid.Rows.Clear()
        txtVoucherNo.Clear()
        GetVchrNo()
        txtVoucherNo.Focus()
    End Sub

    Private Sub trnJournalVoucher_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The shared reader and connection are left closed so other forms can use them.
        If CurrDr.IsClosed = False Then CurrDr.Close()
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
    End Sub

End Class
