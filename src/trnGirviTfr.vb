''' <summary>
''' Girvi transfer. The items pledged in a girvi account (trnGirviRecd) are passed on to another party
''' against an amount that party pays. The voucher "GIRVI TRANSFER" goes to Consolidate_Trn (Pr_Code the
''' party it goes to, Cn_Form the account's party), the items as issued lines to Item_Trn and the amount
''' to Ledger_Trn (that party credited, cash or bank debited); the account is marked Status "TRANSFER".
''' Opened from a ledger (BillLedger with LedgerCno) it shows that voucher.
''' </summary>
Public Class trnGirviTfr

    ''' <summary>
    ''' Form state: 1 after Add starts a new voucher, 2 when a saved voucher is shown or Edit is
    ''' pressed, 3 after a successful save; cmdSave refuses to run again while it is 3.
    ''' </summary>
    Private Flag As Integer
    ''' <summary>
    ''' Set once in Load, this text is the VType of the voucher, its item lines and its ledger rows,
    ''' and it also scopes voucher numbering and the lookup in MoveFields.
    ''' </summary>
    Private cVType As String
    Private VchrNo As String
    ''' <summary>
    ''' Empty while the voucher is new; once set, Save deletes and rewrites the rows under this Cno
    ''' instead of numbering a new voucher, and Edit needs it to be non-empty.
    ''' </summary>
    Private xControlNo As String
    Private vDate As Date
    ''' <summary>
    ''' The ledger debited at save: the literal "CASH", or the Pr_Code found in Party_Mas for the
    ''' chosen bank name.
    ''' </summary>
    Private BankCd As String
    ''' <summary>
    ''' The account number as stored in BankAccountMas_Detail; only ShowAccount sets it, and
    ''' ClearFields empties it.
    ''' </summary>
    Private AcNo As String
    ''' <summary>
    ''' Both the account lookup and the status update at save filter on this type, so accounts of
    ''' other types are never shown or marked.
    ''' </summary>
    Private Const AccType As String = "GIRVI ACCOUNT"

    Private Sub trnGirviTfr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cVType = "GIRVI TRANSFER"

        ' Centering runs before any data is loaded, so the panel is placed whichever branch
        ' follows.
        Call Center_Form()

        ' Opened from a ledger, the form shows that voucher; BillLedger is read once and reset.
        If BillLedger = True Then
            BillLedger = False
            Call MoveFields(LedgerCno)
        Else
            ' Without a ledger to show, the form opens on a fresh voucher with the next number.
            Call cmdAdd_Click(sender, e)
        End If
    End Sub

    Public Sub Center_Form()
        Dim Width As Integer
        Dim Height As Integer

        Width = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' Only the top 85% of the working area is used for vertical centering, e.g. a working
        ' height of 1000 gives 1000 − 150 = 850.
        Height = Screen.PrimaryScreen.WorkingArea.Size.Height - Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15

        Me.WindowState = FormWindowState.Maximized
        ' The quotient is rounded to a whole pixel when assigned, e.g. (1366 − 800) / 2 = 283.
        Panel1.Left = (Width - Panel1.Width) / 2
        Panel1.Top = (Height - Panel1.Height) / 2
    End Sub

    Private Sub SetParams(ByVal ParamArray Values() As Object)
        ' OLE DB binds parameters by position, so any leftovers are removed first; otherwise they
        ' would shift the values against the ? marks.
        CurrCmd.Parameters.Clear()
        For Each Value As Object In Values
            CurrCmd.Parameters.AddWithValue("?", Value)
        Next
    End Sub

    ''' <summary>
    ''' Because it reuses CurrCmd rather than building a new command, calls made during the save
    ''' keep the connection and transaction that command was created with.
    ''' </summary>
    Private Sub ExecuteWith(ByVal SQL As String, ByVal ParamArray Values() As Object)
        CurrCmd.CommandText = SQL
        CurrCmd.CommandType = CommandType.Text
        Call SetParams(Values)
        CurrCmd.ExecuteNonQuery()
        CurrCmd.Parameters.Clear()
    End Sub

    ''' <summary>Reads a dd/MM/yyyy text box; a text that is no such date gives the picker's date.</summary>
    Private Function TextDate(ByVal Text As String, ByVal Picker As Date) As Date
        ' Characters 1–2 are read as the day, 4–5 as the month and 7–10 as the year; text of
        ' another length, or digits that form no valid date, fall through to the picker.
        Try
            If Len(Text) = 10 Then Return New Date(CInt(Mid(Text, 7, 4)), CInt(Mid(Text, 4, 2)), CInt(Mid(Text, 1, 2)))
        Catch ex As Exception
        End Try
        ' .Date drops the picker's time of day, so the stored voucher date carries no time.
        Return Picker.Date
    End Function

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Call ClearFields()
        ' The number shown here is only a preview; a new voucher gets its number again at save.
        Call GetVchrNo()
        ' An empty control number marks the voucher as new for cmdSave.
        xControlNo = ""

        dtpVoucherDate.Value = Date.Now.Date
        txtVoucherDate.Text = Format(Date.Now.Date, "dd/MM/yyyy")
        cmdSave.Enabled = True
        txtAcNo.Focus()

        Flag = 1
    End Sub

    Private Sub ClearFields()
        AcNo = ""
        lblVchrNo.Text = ""
        txtVoucherDate.Clear()
        txtAcNo.Clear()
        txtAcDate.Clear()
        txtFromCode.Clear()
        txtFromName.Clear()
        txtMoneyPaid.Clear()
        ItemGrid.Rows.Clear()
        txtTotPcs.Clear()
        txtTotWeight.Clear()
        txtTotFine.Clear()
        txtToCode.Clear()
        txtToName.Clear()
        txtAmount.Clear()
        cmbCB.Text = "Cash"
        cboBankName.Text = ""
        txtChqNo.Clear()
        txtRemark.Clear()
    End Sub

    Private Sub GetVchrNo()
        Dim x As Integer = 0
        Try
            ' Max returns one row even when no voucher exists, with a null id; Val of its empty
            ' text gives 0, so the first voucher of a type and year is 000001.
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDb.OleDbCommand("SELECT Max(VchrNo) as id from Consolidate_Trn WHERE VType=? And Fin_Yr=?", CurrConn)
            Call SetParams(cVType, FinYear)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.Read Then x = Val(CurrDr.Item("id").ToString)
            CurrDr.Close()
        Catch ex As Exception
            ' On any error x stays 0, so the form falls back to number 000001.
            MessageBox.Show(ex.Message & " Error in GetVchrNo.")
        End Try
        ' The next number is padded to six digits, e.g. a maximum of 41 gives "000042".
        VchrNo = Strings.Right("000000" & (x + 1).ToString, 6)
        lblVchrNo.Text = VchrNo
    End Sub

    ''' <summary>
    ''' Shows the girvi account with this number: its party, date, amount lent and the items pledged
    ''' in it. False when there is no such account.
    ''' </summary>
    Private Function ShowAccount(ByVal Number As String) As Boolean
        ' The result stays False unless a matching account row is read; on False the form's fields
        ' and grid are left as they were.
        ShowAccount = False
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM BankAccountMas_Detail WHERE AccountNo=? And Trn_Type=?", CurrConn)
        ' The typed number is trimmed and padded to six digits like the stored one, so "42" finds
        ' account 000042.
        Call SetParams(Strings.Right("000000" & Trim(Number), 6), AccType)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.Read Then
            ShowAccount = True
            AcNo = CurrDr("AccountNo").ToString
            txtAcNo.Text = AcNo
            txtAcDate.Text = Format(CDate(CurrDr("AccountDate")), "dd/MM/yyyy")
            txtFromCode.Text = CurrDr("Pr_Code").ToString
            txtFromName.Text = CurrDr("Pr_Name").ToString
            txtMoneyPaid.Text = CurrDr("MoneyPaid").ToString
        End If
        CurrDr.Close()
        If Not ShowAccount Then Exit Function

        ' The items pledged: the received lines of the voucher that opened the account.
        Dim OpenCno As String = ""
        ' The opening voucher is found through the ledger rows with this AccNo and type; the query
        ' has no ORDER BY, so if several rows match, the first one the provider returns is used.
        ' If none matches, OpenCno stays empty and the item query receives an empty Cno.
        CurrCmd = New OleDb.OleDbCommand("SELECT Cno FROM Ledger_Trn WHERE AccNo=? And VType='GIRVI RECEIVED'", CurrConn)
        Call SetParams(AcNo)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.Read Then OpenCno = CurrDr("Cno").ToString
        CurrDr.Close()
        Call ShowItems(OpenCno, True)
    End Function

    ''' <summary>Lists a voucher's item lines, received (the account's) or issued (a transfer's).</summary>
    Private Sub ShowItems(ByVal Cno As String, ByVal Received As Boolean)
        ' The grid is cleared first, so the totals below count only this voucher's lines.
        ItemGrid.Rows.Clear()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' The LEFT JOIN keeps lines whose item code has no Item_Mas row; they show an empty name.
        CurrCmd = New OleDb.OleDbCommand("SELECT Item_Trn.*, Item_Mas.Itm_Name FROM Item_Trn LEFT JOIN Item_Mas ON Item_Trn.Itm_Code = Item_Mas.Itm_Code WHERE Item_Trn.Cno=? ORDER BY Item_Trn.SlNo", CurrConn)
        Call SetParams(Cno)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            ' Both branches fill the same ten columns: code, name, metal, quantity, weight,
            ' purity, pure weight, Tr_TrdCp, Tr_RatePer and remark. Save reads the grid back by
            ' these indexes.
            If Received Then
                ItemGrid.Rows.Add(CurrDr("Itm_Code").ToString, CurrDr("Itm_Name").ToString, CurrDr("Tr_Metal").ToString, CurrDr("Tr_QRec").ToString, _
                                  CurrDr("Tr_WRec").ToString, CurrDr("Tr_Purity").ToString, CurrDr("Tr_PureWRec").ToString, CurrDr("Tr_TrdCp").ToString, CurrDr("Tr_RatePer").ToString, CurrDr("Tr_Remark").ToString)
            Else
                ItemGrid.Rows.Add(CurrDr("Itm_Code").ToString, CurrDr("Itm_Name").ToString, CurrDr("Tr_Metal").ToString, CurrDr("Tr_QIss").ToString, _
                                  CurrDr("Tr_WIss").ToString, CurrDr("Tr_Purity").ToString, CurrDr("Tr_PureWIss").ToString, CurrDr("Tr_TrdCp").ToString, CurrDr("Tr_RatePer").ToString, CurrDr("Tr_Remark").ToString)
            End If
        Loop
        CurrDr.Close()

        ' Pieces, weight and fine come from columns 3, 4 and 6; weights are rounded to 3 places,
        ' e.g. 10.1234 + 5.0004 = 15.1238 shows as 15.124.
        Dim TotPcs, TotWt, TotFine As Double
        For i As Integer = 0 To ItemGrid.Rows.Count - 1
            If ItemGrid.Rows(i).IsNewRow Then Continue For
            TotPcs = TotPcs + Val(ItemGrid.Item(3, i).Value & "")
            TotWt = TotWt + Val(ItemGrid.Item(4, i).Value & "")
            TotFine = TotFine + Val(ItemGrid.Item(6, i).Value & "")
        Next
        txtTotPcs.Text = TotPcs
        txtTotWeight.Text = Math.Round(TotWt, 3)
        txtTotFine.Text = Math.Round(TotFine, 3)
    End Sub

    ''' <summary>Fills the name of the party the girvi goes to; False when no such party.</summary>
    Private Function ShowToParty() As Boolean
        ' The lookup uses whatever is in txtToCode; when a party is found, the code is rewritten
        ' as stored.
        ShowToParty = False
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
        Call SetParams(txtToCode.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.Read Then
            ShowToParty = True
            txtToCode.Text = CurrDr("Pr_Code").ToString
            txtToName.Text = CurrDr("Pr_Name").ToString
        Else
            ' The name is cleared so that a stale party name cannot remain beside a code that does
            ' not exist.
            txtToName.Clear()
        End If
        CurrDr.Close()
    End Function

    ''' <summary>Shows a saved transfer voucher (its Cno).</summary>
    Private Sub MoveFields(ByVal Cno As String)
        Dim Found As Boolean = False
        Dim Number As String = ""
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Consolidate_Trn WHERE Cno=? And VType=?", CurrConn)
        ' Filtering by VType as well means a Cno belonging to another kind of voucher shows "No
        ' Girvi Transfer available." instead.
        Call SetParams(Cno & "", cVType)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.Read Then
            Found = True
            ' The form is cleared only once the voucher is found, so a failed lookup leaves the
            ' current screen untouched.
            Call ClearFields()
            xControlNo = CurrDr("Cno").ToString
            VchrNo = CurrDr("VchrNo").ToString
            lblVchrNo.Text = VchrNo
            ' Setting the picker raises ValueChanged, which also writes the text box; the next
            ' line sets the same text directly.
            dtpVoucherDate.Value = CDate(CurrDr("VchrDt"))
            txtVoucherDate.Text = Format(CDate(CurrDr("VchrDt")), "dd/MM/yyyy")
            txtToCode.Text = CurrDr("Pr_Code").ToString
            txtAmount.Text = CurrDr("Cn_Net").ToString
            txtChqNo.Text = CurrDr("Cn_ChqNo").ToString
            txtRemark.Text = CurrDr("Cn_Narr").ToString
            ' ClearFields has already set Cash, so only a stored "Bank" needs to change the mode,
            ' which also shows the bank group.
            If CurrDr("Cn_Paymd").ToString = "Bank" Then cmbCB.Text = "Bank"
        End If
        CurrDr.Close()

        If Not Found Then
            MsgBox("No Girvi Transfer available.")
            Exit Sub
        End If

        ' The account and the cash or bank ledger, from the voucher's ledger rows.
        CurrCmd = New OleDb.OleDbCommand("SELECT Ledger_Trn.AccNo, Ledger_Trn.Pr_Code, Party_Mas.Pr_Name FROM Ledger_Trn LEFT JOIN Party_Mas ON Ledger_Trn.Pr_Code = Party_Mas.Pr_Code WHERE Ledger_Trn.Cno=? ORDER BY Ledger_Trn.Sr_No", CurrConn)
        Call SetParams(xControlNo)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            ' Number keeps the last non-empty AccNo read, which is the account whose items were
            ' transferred.
            If CurrDr("AccNo").ToString <> "" Then Number = CurrDr("AccNo").ToString
            ' This relies on txtToCode being filled from the voucher above; the row whose code
            ' differs from that party is the cash or bank row, and its name is shown only in Bank
            ' mode.
            If CurrDr("Pr_Code").ToString <> txtToCode.Text And cmbCB.Text = "Bank" Then cboBankName.Text = CurrDr("Pr_Name").ToString
        Loop
        CurrDr.Close()

        Call ShowToParty()
        ' ShowAccount fills the from-party and puts the account's received lines into the grid.
        ' ShowItems below must run after it to replace them with the lines this voucher issued.
        If ShowAccount(Number) Then
            txtAcNo.Text = AcNo
        End If
        ' The lines this voucher issued.
        Call ShowItems(xControlNo, False)

        ' A loaded voucher is read-only until Edit is pressed.
        Flag = 2
        cmdSave.Enabled = False
    End Sub

    Private Sub txtAcNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAcNo.KeyPress
        ' Only the Enter key (character 13) triggers a lookup.
        If e.KeyChar = Chr(13) Then
            ' An empty number opens the account list; the chosen account comes back in ccCode.
            If txtAcNo.Text = "" Then
                ' ProcedureName is a shared setting read by the help form; it is reset right
                ' after, so later forms do not see it.
                ProcedureName = "ACHELP"
                Using frmHelp As New SelectHelp
                    frmHelp.ShowDialog()
                End Using
                ProcedureName = ""
                txtAcNo.Text = ccCode
            End If
            ' ShowAccount pads the typed or chosen number to six digits before searching.
            If ShowAccount(txtAcNo.Text) Then
                txtToCode.Focus()
            Else
                MsgBox("No Girvi Account available.")
                txtAcNo.Focus()
            End If
        End If
    End Sub

    Private Sub txtToCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToCode.KeyPress
        If e.KeyChar = Chr(13) Then
            ' An empty code opens the party help; the chosen code comes back in LCode.
            If txtToCode.Text = "" Then
                ' FilterCode is cleared before and after the party help, so no filter is applied
                ' and none is left behind.
                FilterCode = ""
                ProcedureName = "PHELP"
                Using frmMasParty As New masParty
                    frmMasParty.ShowDialog()
                End Using
                ProcedureName = ""
                FilterCode = ""
                txtToCode.Text = LCode
            End If
            If ShowToParty() Then
                ' The amount defaults to the account's MoneyPaid only when it is blank or zero, so
                ' a typed amount is kept.
                If Val(txtAmount.Text) = 0 Then txtAmount.Text = txtMoneyPaid.Text
                txtAmount.Focus()
            Else
                MsgBox("No Party available.")
                txtToCode.Focus()
            End If
        End If
    End Sub

    Private Sub txtVoucherDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ' ConvertDate hands back its results in the shared ReturnDate (the text) and
            ' xValidDate (the date).
            Call ConvertDate(txtVoucherDate.Text)
            txtVoucherDate.Text = ReturnDate
            ' The text box already holds ReturnDate even when the date is rejected.
            If IsDate(xValidDate) Then
                dtpVoucherDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtVoucherDate.Focus()
                Exit Sub
            End If
            txtAcNo.Focus()
        End If
    End Sub

    Private Sub dtpVoucherDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpVoucherDate.ValueChanged
        txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub cmbCB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCB.SelectedIndexChanged, cmbCB.TextChanged
        ' Handling TextChanged as well means setting cmbCB.Text in code (ClearFields, MoveFields)
        ' also shows or hides the bank group.
        GrpBank.Visible = (cmbCB.Text = "Bank")
    End Sub

    Private Sub cboBankName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBankName.GotFocus
        ' The list is rebuilt on every focus, so it never accumulates duplicate names.
        cboBankName.Items.Clear()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("Select * FROM Party_Detail WHERE Grp_Code='002'", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            ' Only names are listed; save maps the chosen name back to a Pr_Code through
            ' Party_Mas.
            cboBankName.Items.Add(CurrDr("Pr_Name"))
        Loop
        CurrDr.Close()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Editing is allowed only for a voucher that has a control number, i.e. one loaded or
        ' already saved.
        If xControlNo = "" Then Exit Sub
        Flag = 2
        cmdSave.Enabled = True
    End Sub

    ''' <summary>The group of a ledger, read inside the save's transaction.</summary>
    Private Function LedgerGroup(ByVal Code As String) As String
        ' Only CommandText is changed, so the lookup runs on the command created at save, inside
        ' its transaction. It must therefore not be called before that command exists.
        CurrCmd.CommandText = "SELECT Grp_Code FROM Party_Mas WHERE Pr_Code=?"
        Call SetParams(Code)
        Dim v As Object = CurrCmd.ExecuteScalar()
        CurrCmd.Parameters.Clear()
        ' A missing party or a null group both give an empty group code.
        If v Is Nothing OrElse IsDBNull(v) Then Return ""
        Return v.ToString
    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' After a save, Add or Edit must be pressed before saving again.
        If Flag = 3 Then
            MsgBox("This voucher is already saved.")
            Exit Sub
        End If
        ' The items go with the account as it is now, so it is read again.
        If Not ShowAccount(txtAcNo.Text) Then
            MsgBox("No Girvi Account available.")
            txtAcNo.Focus()
            Exit Sub
        End If
        ' Besides checking the party exists, this rewrites txtToCode as stored, and that is the
        ' value written below.
        If Not ShowToParty() Then
            MsgBox("No Party available.")
            txtToCode.Focus()
            Exit Sub
        End If
        ' Val of blank text is 0, so a missing amount is rejected here too.
        If Val(txtAmount.Text) <= 0 Then
            MsgBox("Please enter the amount.")
            txtAmount.Focus()
            Exit Sub
        End If

        vDate = TextDate(txtVoucherDate.Text, dtpVoucherDate.Value)
        ' In Cash mode the literal "CASH" is used as the debited ledger code.
        BankCd = "CASH"
        If cmbCB.Text = "Bank" Then
            BankCd = ""
            ' The bank is matched by name and the first row found gives its code; an unmatched
            ' name leaves BankCd empty and stops the save.
            CurrCmd = New OleDb.OleDbCommand("Select * from Party_Mas Where Pr_Name=?", CurrConn)
            Call SetParams(cboBankName.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.Read Then BankCd = CurrDr("Pr_Code").ToString
            CurrDr.Close()
            If BankCd = "" Then
                MsgBox("Please select the bank.")
                cboBankName.Focus()
                Exit Sub
            End If
        End If

        ' A new voucher is numbered again at save time from the current maximum. An edited voucher
        ' keeps its Cno and VchrNo.
        If xControlNo = "" Then
            Call GetVchrNo()
            ' The Cno joins trimmed CompCode, trimmed FinYear, the six-digit number and
            ' "GIRVITFR", e.g. number 000042 contributes "000042GIRVITFR" at the end.
            xControlNo = Trim(CompCode) & Trim(FinYear) & Trim(VchrNo) & "GIRVITFR"
        End If

        Dim Ledgers As New List(Of String)
        ' AcNo and the from-name come from the ShowAccount call at the start of the save, so the
        ' narration matches the account being transferred.
        Dim Narr As String = "GIRVI OF ACCOUNT NO " & AcNo & " (" & txtFromName.Text & ") TRANSFERRED"
        If cmbCB.Text = "Bank" Then Narr = Narr & ", CHEQUE NO : " & txtChqNo.Text
        Dim Amt As Double = Val(txtAmount.Text)
        Dim Found As Boolean

        ' The connection is closed and reopened from CurrString, so the transaction starts on a
        ' freshly opened connection.
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        ' Every later statement in the save reuses this command, so all of them run in this one
        ' transaction.
        CurrCmd = New OleDb.OleDbCommand("", CurrConn, CurrTrans)

        Try
            ' An edited voucher loses its old rows first; its old ledgers are corrected as well.
            CurrCmd.CommandText = "SELECT Pr_Code FROM Ledger_Trn WHERE Cno=?"
            ' The old ledger codes are collected before deletion, so that after an edit the
            ' previous party or bank still gets its balance corrected; a new voucher yields none.
            Call SetParams(xControlNo)
            CurrDr = CurrCmd.ExecuteReader
            Do While CurrDr.Read
                Ledgers.Add(CurrDr("Pr_Code").ToString)
            Loop
            CurrDr.Close()
            Call ExecuteWith("DELETE FROM Ledger_Trn WHERE Cno=?", xControlNo)
            Call ExecuteWith("DELETE FROM Item_Trn WHERE Cno=?", xControlNo)

            ' The voucher
            CurrCmd.CommandText = "SELECT Cno FROM Consolidate_Trn WHERE Cno=?"
            Call SetParams(xControlNo)
            CurrDr = CurrCmd.ExecuteReader
            ' HasRows decides between updating the existing voucher and inserting it.
            Found = CurrDr.HasRows
            CurrDr.Close()
            If Found Then
                ' Cn_Canc is reset to 'N' on every save.
                Call ExecuteWith("UPDATE Consolidate_Trn SET Cdt=?,VType=?,VchrNo=?,VchrDt=?,Fin_Yr=?,Pr_Code=?,Cn_Form=?,Cn_Net=?,Cn_Paymd=?,Cn_ChqNo=?,Cn_Narr=?,Cn_Canc='N',Company_Code=? WHERE Cno=?", _
                                 Date.Now.Date, cVType, VchrNo, vDate, FinYear, txtToCode.Text, txtFromCode.Text, Amt, cmbCB.Text, txtChqNo.Text, txtRemark.Text, CompCode, xControlNo)
            Else
                Call ExecuteWith("INSERT INTO Consolidate_Trn (Cno,Cdt,VType,VchrNo,VchrDt,Fin_Yr,Pr_Code,Cn_Form,Cn_Net,Cn_Paymd,Cn_ChqNo,Cn_Narr,Cn_Canc,Company_Code) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,'N',?)", _
                                 xControlNo, Date.Now.Date, cVType, VchrNo, vDate, FinYear, txtToCode.Text, txtFromCode.Text, Amt, cmbCB.Text, txtChqNo.Text, txtRemark.Text, CompCode)
            End If

            ' The pledged items, issued to the party the girvi goes to
            Dim SlNo As Integer = 0
            For i As Integer = 0 To ItemGrid.Rows.Count - 1
                If ItemGrid.Rows(i).IsNewRow Then Continue For
                ' Rows without an item code are skipped and never written.
                If ItemGrid.Item(0, i).Value & "" = "" Then Continue For
                ' SlNo counts only the rows written, e.g. three rows with a blank middle one are
                ' saved as 1 and 2.
                SlNo = SlNo + 1
                ' The grid's quantity and weights are written as issued, with the received columns
                ' set to 0, under the party the girvi goes to.
                Call ExecuteWith("INSERT INTO Item_Trn (Company_Code,Cno,Cdt,VType,Pr_Code,VchrNo,VchrDt,Itm_Code,Tr_Metal,Tr_QIss,Tr_WIss,Tr_Purity,Tr_PureWIss,Tr_TrdCp,Tr_RatePer,Tr_Remark,Tr_QRec,Tr_WRec,Tr_PureWRec,Tr_Canc,SlNo,SrlNo) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,0,0,0,'N',?,?)", _
                                 CompCode, xControlNo, Date.Now.Date, cVType, txtToCode.Text, VchrNo, vDate, ItemGrid.Item(0, i).Value.ToString, ItemGrid.Item(2, i).Value & "", _
                                 Val(ItemGrid.Item(3, i).Value & ""), Val(ItemGrid.Item(4, i).Value & ""), Val(ItemGrid.Item(5, i).Value & ""), Val(ItemGrid.Item(6, i).Value & ""), _
                                 Val(ItemGrid.Item(7, i).Value & ""), Val(ItemGrid.Item(8, i).Value & ""), ItemGrid.Item(9, i).Value & "", SlNo, SlNo)
            Next

            ' The amount: the party the girvi goes to is credited, cash or the bank debited.
            Call ExecuteWith("INSERT INTO Ledger_Trn (COMPANY_CODE,Cno,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Sr_No,Ld_From,LD_NRTN,AccNo,Fin_Yr,Ld_ChqNo) VALUES (?,?,?,?,?,?,?,?,0,?,1,?,?,?,?,?)", _
                             CompCode, xControlNo, Date.Now.Date, cVType, LedgerGroup(txtToCode.Text), txtToCode.Text, VchrNo, vDate, Amt, BankCd, Narr, AcNo, FinYear, txtChqNo.Text)
            ' Ld_From links the two rows: the credit row names BankCd and this debit row names the
            ' party. LedgerGroup is evaluated while the arguments are built, before ExecuteWith
            ' sets its own CommandText, so the two cannot clash.
            Call ExecuteWith("INSERT INTO Ledger_Trn (COMPANY_CODE,Cno,CDT,VTYPE,GRP_CODE,PR_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Sr_No,Ld_From,LD_NRTN,AccNo,Fin_Yr,Ld_ChqNo) VALUES (?,?,?,?,?,?,?,?,?,0,2,?,?,?,?,?)", _
                             CompCode, xControlNo, Date.Now.Date, cVType, LedgerGroup(BankCd), BankCd, VchrNo, vDate, Amt, txtToCode.Text, Narr, AcNo, FinYear, txtChqNo.Text)

            ' The account's status is set inside the same transaction as the voucher, so either
            ' both are saved or neither is.
            Call ExecuteWith("UPDATE BankAccount_Mas SET Status='TRANSFER' WHERE AccountNo=? And Trn_Type=?", AcNo, AccType)

            CurrTrans.Commit()
            CurrConn.Close()
        Catch ex As Exception
            ' Rollback also undoes the deletions of an edit. Flag stays unchanged and a new
            ' voucher keeps its built Cno, so pressing Save again retries with that same Cno.
            CurrTrans.Rollback()
            CurrConn.Close()
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        ' Balances of every ledger the voucher touches, now and before an edit.
        Ledgers.Add(txtToCode.Text)
        ' The current party and bank or cash are added after the old codes from before the edit.
        Ledgers.Add(BankCd)
        ' Distinct corrects each ledger only once, e.g. an edit that changes the party from A to B
        ' gives A, CASH, B, CASH, which becomes A, CASH, B.
        For Each Code As String In Ledgers.Distinct().ToList()
            ' This runs after the commit, outside the transaction.
            Call CorrectLedgerBalance(Code)
        Next

        Flag = 3
        cmdSave.Enabled = False
        MsgBox("The GIRVI TRANSFER has been saved.")
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
End Class
