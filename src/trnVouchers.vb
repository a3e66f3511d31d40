' Runs a data-entry form that records one kind of two-party voucher against an OleDb database: a
' sale voucher, a purchase voucher, a credit note or a debit note, chosen from ProcedureName at
' load. Loading sets the type, fills the From-party list and proposes the next voucher number.
' Enter in each box moves focus along voucher number, date, party code, amount, remark and From
' party to Save, and the number and code steps also look records up. Flag carries the mode across
' handlers, and xControlNo holds the Cno key that saving and modifying share. Saving writes one
' Consolidate_Trn header and two opposite Ledger_Trn rows in one transaction, then calls
' CorrectLedgerBalance for each party touched.
Imports System.Data.OleDb

Public Class trnVouchers
    ''' <summary>
    ''' pType is the procedure name read at load and decides the ledger postings. FirstHead and
    ''' SecondHead hold the Grp_Code of the party and of the From party, and each ledger row is
    ''' written with one of them.
    ''' </summary>
    Dim pType, FirstHead, SecondHead As String
    ''' <summary>
    ''' Flag is the form mode: 1 is a new voucher, for which a fresh Cno is built on save. 2 means
    ''' an existing voucher is loaded, so its Cno is reused and its ledger rows are replaced. 3
    ''' means the voucher was just saved.
    ''' </summary>
    Dim Flag As Int32
    ''' <summary>
    ''' vType is the VType value stored and searched for, and xControlNo is the Cno key that joins a
    ''' header to its ledger rows. cDD, cMM and cYY are the date parts used to build that key.
    ''' </summary>
    Dim vType, xControlNo, cDD, cMM, cYY As String
    ''' <summary>
    ''' xPrBal and xPrCType together make up the party balance shown, such as 500 Dr.
    ''' </summary>
    Dim xPrBal As Double
    Dim xPrCType As String
    Dim CurrDr1 As OleDbDataReader

    Private Sub trnVouchers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pType = ProcedureName

        ' Each of the four procedure names maps to the VType stored in the tables. Any other name
        ' leaves vType Nothing, which the queries turn into an empty string.
        If pType = "SALE VOUCHER" Then vType = "SALE INVOICE"
        If pType = "PURCHASE VOUCHER" Then vType = "PURCHASE INVOICE"
        If pType = "CREDIT NOTE" Then vType = "CREDIT NOTE"
        If pType = "DEBIT NOTE" Then vType = "DEBIT NOTE"

        lblHeadName.Text = vType

        dtpVoucherDate.Format = DateTimePickerFormat.Custom
        dtpVoucherDate.CustomFormat = "dd/MM/yyyy"

        ' Auto-complete draws on the custom source that FillSecondParty fills with trimmed party
        ' names.
        Me.cmbFrom.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cmbFrom.AutoCompleteSource = AutoCompleteSource.CustomSource

        ' vType must already be set at this point, because GetVchrNo filters on it.
        Call FillSecondParty()
        Call GetVchrNo()

        txtVoucherNo.Focus()
    End Sub
    ''' <summary>
    ''' Sale vouchers and credit notes list parties of group 003, and purchase vouchers and debit
    ''' notes list parties of group 004, sorted by name.
    ''' </summary>
    Private Sub FillSecondParty()
        cmbFrom.Items.Clear()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        If pType = "SALE VOUCHER" Or pType = "CREDIT NOTE" Then
            strSQL = "SELECT Pr_Name FROM Party_Mas WHERE Grp_Code='003' Order By Pr_Name"
        End If

        If pType = "PURCHASE VOUCHER" Or pType = "DEBIT NOTE" Then
            strSQL = "SELECT Pr_Name FROM Party_Mas WHERE Grp_Code='004' Order By Pr_Name"
        End If
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            ' The drop-down keeps names as stored, while the auto-complete source gets them with
            ' trailing spaces removed.
            Me.cmbFrom.Items.Add(CurrDr("Pr_Name").ToString())
            Me.cmbFrom.AutoCompleteCustomSource.Add(RTrim(CurrDr("Pr_Name").ToString()))
        End While
        CurrDr.Close()
        CurrConn.Close()
    End Sub

    ''' <summary>
    ''' Proposes the next voucher number for this type: the highest VchrNo in Consolidate_Trn plus
    ''' one, padded to six digits. Example: a highest number of 41 gives 42 and then 000042. With no
    ''' voucher of this type, Max returns one null row, so id is 0 + 1 and the box shows 000001.
    ''' </summary>
    Private Sub GetVchrNo()
        ' Setting Flag to 1 puts the form back into new-voucher mode along with the fresh number.
        Flag = 1
        Dim id As Int32
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT Max(VchrNo) as id from Consolidate_Trn WHERE VType=? ", CurrConn)
        CurrCmd.Parameters.AddWithValue("@VType", If(vType, ""))
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            Do While CurrDr.Read()
                ' An aggregate query returns a single row, so the loop body runs once, and a null
                ' maximum counts as 0.
                id = IIf(Not IsDBNull(CurrDr("id")), CurrDr("id"), 0)
                id = id + 1
            Loop
        End If
        If Not CurrDr.IsClosed Then CurrDr.Close()
        CurrConn.Close()
        txtVoucherNo.Text = id
        ' Prefixing six zeros and keeping the last six characters gives a fixed-width number.
        ' CheckOldVoucher and CmdDelete search by the same form.
        txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Microsoft.VisualBasic.Trim(txtVoucherNo.Text), 6)
    End Sub
    ''' <summary>
    ''' Empties every entry box and starts a new voucher: Flag goes to 1, and GetVchrNo refills the
    ''' number box after it was cleared.
    ''' </summary>
    Private Sub ClearFields()
        txtVoucherNo.Clear()
        txtVoucherDate.Clear()
        txtAmount.Clear()
        txtLCode.Clear()
        txtLName.Clear()
        txtFromCode.Clear()
        txtRemark.Clear()
        txtLAddress.Clear()
        txtLCityPin.Clear()
        txtLBalance.Clear()
        cmbFrom.Text = ""
        Flag = 1
        Call GetVchrNo()
    End Sub
    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Call ClearFields()
        txtVoucherNo.Focus()
    End Sub
    Private Sub txtVoucherNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherNo.KeyPress
        ' Pressing Enter on the number looks the voucher up, so an existing voucher loads before
        ' the date is typed.
        If e.KeyChar = Chr(13) Then
            Call CheckOldVoucher()
            txtVoucherDate.Focus()
        End If
    End Sub
    Private Sub dtpVoucherDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpVoucherDate.ValueChanged
        ' Picking a date copies it into the text box in the same dd/MM/yyyy form.
        txtVoucherDate.Text = Format(dtpVoucherDate.Value, "dd/MM/yyyy")
    End Sub
    Private Sub txtVoucherDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ' ConvertDate leaves its normalised text in ReturnDate and the date to check in
            ' xValidDate. Only a valid date is pushed into the picker, and the picker value is
            ' what CmdSave stores.
            ConvertDate(txtVoucherDate.Text)
            txtVoucherDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpVoucherDate.Value = xValidDate
            Else
                ' On a bad date, focus stays on the text box and the picker keeps its last value.
                MsgBox("Eh? Error in date.")
                txtVoucherDate.Focus()
                Exit Sub
            End If
            txtLCode.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Loads an existing voucher of this type by number. Padding lets 42 match 000042. On a match
    ''' the form switches to Modify and keeps the Cno for the save. On no match Flag returns to 1.
    ''' </summary>
    Private Sub CheckOldVoucher()

        ' The From fields are cleared first, so a miss does not leave the previous voucher's From
        ' party showing.
        txtFromCode.Text = ""
        cmbFrom.Text = ""

        txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Microsoft.VisualBasic.Trim(txtVoucherNo.Text), 6)
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Cons_Party is searched by type and padded number, and only the first matching row is
        ' read.
        CurrCmd = New OleDbCommand("SELECT * from Cons_Party WHERE VType=? And VchrNo=? ", CurrConn)
        CurrCmd.Parameters.AddWithValue("@VType", If(vType, ""))
        CurrCmd.Parameters.AddWithValue("@VchrNo", txtVoucherNo.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            lblBType.Text = "Modify"
            Flag = 2
            ' The stored Cno is kept so that CmdSave updates this header instead of building a new
            ' key.
            xControlNo = CurrDr("Cno")
            txtVoucherDate.Text = Format(CurrDr("Vchrdt"), "dd/MM/yyyy")
            ' Setting the picker also fires its ValueChanged handler, which writes the same date
            ' back into the text box.
            dtpVoucherDate.Value = CurrDr("VchrDt")
            txtRemark.Text = CurrDr("Cn_Narr").ToString
            txtAmount.Text = CurrDr("Cn_Net").ToString
            txtLCode.Text = CurrDr("Pr_Code").ToString
            txtLName.Text = CurrDr("Pr_Name").ToString
            txtLAddress.Text = CurrDr("Pr_Address").ToString
            txtLCityPin.Text = CurrDr("City_Name").ToString & "  " & CurrDr("City_Pin").ToString
            txtFromCode.Text = CurrDr("Cn_Form").ToString
            cmbFrom.Text = CurrDr("FromParty").ToString
        Else
            Flag = 1
        End If
        CurrDr.Close()
        CurrConn.Close()
    End Sub
    ''' <summary>
    ''' Enter on the picker is handled in both KeyPress and KeyUp, and either one moves on to the
    ''' party code.
    ''' </summary>
    Private Sub dtpVoucherDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpVoucherDate.KeyPress
        If e.KeyChar = Chr(13) Then

            txtLCode.Focus()
        End If
    End Sub

    Private Sub dtpVoucherDate_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpVoucherDate.KeyUp
        If e.KeyData = Keys.Enter Then
            txtLCode.Focus()
        End If
    End Sub
    Private Sub txtLCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLCode.KeyPress
        If e.KeyChar = Chr(13) Then
            ' With an empty code, Enter opens the party master as a help dialog, with
            ' ProcedureName set to CHELP. When the dialog closes, the chosen code and name are
            ' taken from LCode and LName.
            If txtLCode.Text = "" Then
                ProcedureName = "CHELP"
                Using CF As New masParty
                    CF.ShowDialog()
                End Using
                txtLCode.Text = LCode
                txtLName.Text = LName
            End If

            ' The party record is then read by code to fill the name, address, city and balance.
            ' An unknown code leaves those boxes as they were, and focus still moves to the
            ' amount.
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=? ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", txtLCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                CurrDr.Read()
                txtLName.Text = CurrDr("Pr_Name").ToString
                txtLAddress.Text = CurrDr("Pr_Address").ToString
                txtLCityPin.Text = CurrDr("City_Name").ToString & "  " & CurrDr("City_Pin").ToString
                ' The balance adds the debit and credit amount fields and is labelled Dr whenever
                ' the debit field is positive. Example: 500 and 0 give 500 Dr, 0 and 300 give 300
                ' Cr, and both zero show 0 Cr.
                xPrBal = Val(CurrDr("PR_CAMTDR").ToString) + Val(CurrDr("PR_CAMTCR").ToString)
                If Val(CurrDr("PR_CAMTDR").ToString) > 0.0 Then
                    xPrCType = "Dr"
                Else
                    xPrCType = "Cr"
                End If
                txtLBalance.Text = xPrBal & " " & xPrCType
                ' FirstHead is taken from the party's group here and read again on save.
                FirstHead = CurrDr("Grp_Code")
            End If
            If Not CurrDr.IsClosed Then CurrDr.Close()
            CurrConn.Close()
            txtAmount.Focus()
        End If
    End Sub

    Private Sub txtAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        If e.KeyChar = Chr(13) Then
            txtRemark.Focus()
        End If
    End Sub
    Private Sub txtRemark_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemark.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbFrom.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Like the picker, the From list sends Enter on to Save from both KeyPress and KeyUp.
    ''' </summary>
    Private Sub cmbFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbFrom.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdSave.Focus()
        End If
    End Sub

    Private Sub cmbFrom_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbFrom.KeyUp
        If e.KeyData = Keys.Enter Then
            cmdSave.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Unless already in modify mode, this loads the voucher by its number, so xControlNo holds its
    ''' Cno.
    ''' </summary>
    Private Sub CmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If Flag <> 2 Then Call CheckOldVoucher()
        txtLCode.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds the parameter list for a Ledger_Trn insert. OleDb binds ? markers by position, not
    ''' by name, so these nine values must follow the marker order: company, year, Cno, type, party,
    ''' group, number, From party, narration. Dates and amounts are written into the SQL text
    ''' instead. xFrom fills Ld_From with the other party of the pair.
    ''' </summary>
    Private Sub AddLedgerParameters(ByVal xPrCode As String, ByVal xGrpCode As String, ByVal xFrom As String)
        CurrCmd.Parameters.Clear()
        CurrCmd.Parameters.AddWithValue("@Company_Code", CompCode & "")
        CurrCmd.Parameters.AddWithValue("@Fin_Yr", FinYear & "")
        CurrCmd.Parameters.AddWithValue("@Cno", If(xControlNo, ""))
        CurrCmd.Parameters.AddWithValue("@VType", If(vType, ""))
        CurrCmd.Parameters.AddWithValue("@Pr_Code", xPrCode)
        CurrCmd.Parameters.AddWithValue("@Grp_Code", If(xGrpCode, ""))
        CurrCmd.Parameters.AddWithValue("@VchrNo", txtVoucherNo.Text)
        CurrCmd.Parameters.AddWithValue("@Ld_From", xFrom)
        CurrCmd.Parameters.AddWithValue("@Ld_Nrtn", txtRemark.Text)
    End Sub

    ''' <summary>
    ''' Saves the voucher. It checks the amount, builds the Cno for a new voucher and resolves both
    ''' parties' groups. Then, inside one transaction, it clears old ledger rows, updates or inserts
    ''' the header and writes two opposite ledger rows. A zero amount or an unknown From party stops
    ''' the save before any write.
    ''' </summary>
    Private Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim xRowNo As Int32 = 1
        Dim xOldPrCode As String = ""
        Dim xOldFromCode As String = ""
        ' The stored date comes from the picker, formatted as MM/dd/yyyy for the SQL text, so a
        ' typed date counts only after Enter has validated it into the picker.
        Dim VchrDatePick As String = Format(dtpVoucherDate.Value.Date, "MM/dd/yyyy")
        ' Val reads a leading number, so an empty or non-numeric amount counts as 0 and is
        ' refused.
        If Val(txtAmount.Text) = 0 Then
            MsgBox("Please enter the amount")
            txtAmount.Focus()

        Else

            ' Only a new voucher gets a freshly built Cno. In modes 2 and 3 the Cno already held
            ' in xControlNo is kept.
            If Flag = 1 Then
                ' Mid splits MM/dd/yyyy by position: characters 1-2 are the month, 4-5 the day and
                ' 7-10 the year.
                cMM = Mid(VchrDatePick, 1, 2)
                cDD = Mid(VchrDatePick, 4, 2)
                cYY = Mid(VchrDatePick, 7, 4)
                ' The key joins the voucher number, the party code and the date as ddMMyyyy, then
                ' adds a suffix per type. For a sale this gives 000042, then the party code, then
                ' ddMMyyyy, then VOURCHERS_SV.
                xControlNo = txtVoucherNo.Text & txtLCode.Text & cDD & cMM & cYY
                If pType = "SALE VOUCHER" Then xControlNo = xControlNo & "VOURCHERS_SV"
                If pType = "PURCHASE VOUCHER" Then xControlNo = xControlNo & "VOURCHERS_PV"
                If pType = "CREDIT NOTE" Then xControlNo = xControlNo & "VOURCHERS_CRN"
                If pType = "DEBIT NOTE" Then xControlNo = xControlNo & "VOURCHERS_DRN"
            End If

            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            ' FirstHead is read again from the party record, so a code typed without pressing
            ' Enter still gets its group. An unknown code leaves the earlier value.
            CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=? ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", txtLCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                CurrDr.Read()
                FirstHead = CurrDr("Grp_Code")
            End If
            If Not CurrDr.IsClosed Then CurrDr.Close()

            ' The From code is taken again from the name shown.
            Call cmbFrom_SelectedIndexChanged(cmbFrom, EventArgs.Empty)
            ' The handler call closed the connection, so it is reopened for the From-party lookup.
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=? ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", Me.txtFromCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            ' If the From code is not found, the save stops.
            If CurrDr.HasRows = True Then
                CurrDr.Read()
                SecondHead = CurrDr("Grp_Code")
            Else
                CurrDr.Close()
                CurrConn.Close()
                MsgBox("Please select the From party")
                cmbFrom.Focus()
                Exit Sub
            End If
            If Not CurrDr.IsClosed Then CurrDr.Close()

            Try
                ' The connection is closed and reopened with CurrString, so the transaction begins
                ' on a fresh connection with no reader open.
                If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
                CurrConn.ConnectionString = CurrString
                CurrConn.Open()
                CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
                ' CurrCmd still holds the last lookup. It is tied to the transaction because OleDb
                ' refuses a command without one while a transaction is pending on its connection.
                ' In new-voucher mode this same command runs the steps below.
                CurrCmd.Connection = CurrConn
                CurrCmd.Transaction = CurrTrans

                '----------------- Now delete from Ledger_Trn Table ----
                ' A modified voucher's ledger rows are deleted on this transaction, so a failed
                ' save brings them back.
                If Flag = 2 Then
                    If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                    CurrCmd = New OleDbCommand("DELETE FROM Ledger_Trn WHERE Cno=?", CurrConn, CurrTrans)
                    CurrCmd.Parameters.AddWithValue("@Cno", If(xControlNo, ""))
                    '---- because after modification it does not match with the source
                    CurrCmd.ExecuteNonQuery()
                End If
                '---------------- End here for deleting ------------------------------------
                '----------------- Now delete from FILE Table First
                CurrCmd.Parameters.Clear()
                ' This delete runs in every mode, so a voucher saved again never keeps earlier
                ' ledger rows under this Cno before the two new rows go in.
                CurrCmd.CommandText = "DELETE * FROM Ledger_Trn WHERE Cno=? "
                CurrCmd.Parameters.AddWithValue("@Cno", If(xControlNo, ""))
                CurrCmd.CommandType = CommandType.Text
                CurrCmd.ExecuteNonQuery()

                '----------------- Now check whether a record re-exists ----------
                CurrCmd.Parameters.Clear()
                ' An existing header under this Cno leads to an update, and no header leads to an
                ' insert.
                CurrCmd.CommandText = "SELECT * FROM Consolidate_Trn WHERE Cno=? "
                CurrCmd.Parameters.AddWithValue("@Cno", If(xControlNo, ""))
                CurrCmd.CommandType = CommandType.Text
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    ' The header's former party and From party are kept, so their balances can be
                    ' corrected after commit even if the voucher now names other parties.
                    xOldPrCode = CurrDr("Pr_Code").ToString
                    xOldFromCode = CurrDr("Cn_Form").ToString
                    ' The reader must be closed before the UPDATE runs on the same connection.
                    If Not CurrDr.IsClosed Then CurrDr.Close()
                    CurrCmd.Parameters.Clear()
                    ' Date and amount are written into the SQL text. The other values bind in the
                    ' order of the ? markers: company, year, party, From code, narration, Cno,
                    ' type.
                    CurrCmd.CommandText = "UPDATE Consolidate_Trn SET Company_Code=?,Fin_Yr=?,Pr_Code=?,VchrDt='" & VchrDatePick & "',Cn_Net=" & Val(txtAmount.Text) & ",Cn_Form=?" & _
                    ",Cn_Narr=? WHERE Cno=? And VType=? "
                    CurrCmd.Parameters.AddWithValue("@Company_Code", CompCode & "")
                    CurrCmd.Parameters.AddWithValue("@Fin_Yr", FinYear & "")
                    CurrCmd.Parameters.AddWithValue("@Pr_Code", Me.txtLCode.Text)
                    CurrCmd.Parameters.AddWithValue("@Cn_Form", Me.txtFromCode.Text)
                    CurrCmd.Parameters.AddWithValue("@Cn_Narr", Me.txtRemark.Text)
                    CurrCmd.Parameters.AddWithValue("@Cno", If(xControlNo, ""))
                    CurrCmd.Parameters.AddWithValue("@VType", If(vType, ""))
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                Else

                    If Not CurrDr.IsClosed Then CurrDr.Close()

                    CurrCmd.Parameters.Clear()
                    ' CDt takes today's date. The eight markers bind in this order: company, Cno,
                    ' year, type, number, party, From code, narration.
                    CurrCmd.CommandText = "INSERT INTO Consolidate_Trn (Company_Code,Cno,CDt,Fin_Yr,VType,VchrNo,VchrDt,Cn_Net,Pr_Code,Cn_Form,Cn_Narr) VALUES (?,?,'" & _
                    System.DateTime.Now.Date & "',?,?,?,'" & VchrDatePick & "'," & Val(txtAmount.Text) & ",?,?,?)"
                    CurrCmd.Parameters.AddWithValue("@Company_Code", CompCode & "")
                    CurrCmd.Parameters.AddWithValue("@Cno", If(xControlNo, ""))
                    CurrCmd.Parameters.AddWithValue("@Fin_Yr", FinYear & "")
                    CurrCmd.Parameters.AddWithValue("@VType", If(vType, ""))
                    CurrCmd.Parameters.AddWithValue("@VchrNo", Me.txtVoucherNo.Text)
                    CurrCmd.Parameters.AddWithValue("@Pr_Code", txtLCode.Text)
                    CurrCmd.Parameters.AddWithValue("@Cn_Form", txtFromCode.Text)
                    CurrCmd.Parameters.AddWithValue("@Cn_Narr", Me.txtRemark.Text)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                End If

                If Not CurrDr.IsClosed Then CurrDr.Close()

                '''''''''''': SALE INVOICE
                ''Debtors Dr that from
                ''By Sales Party Account 'Cr that to
                If pType = "SALE VOUCHER" Then
                    ' Sale: the party row is debited the amount and the From party row is credited
                    ' the same, and each row names the other party in Ld_From. Example: an amount
                    ' of 1500 gives debit 1500, credit 0 for the party and debit 0, credit 1500
                    ' for the From party.
                    CurrCmd.CommandText = "INSERT INTO Ledger_Trn (Company_Code,Fin_Yr,Cno,CDt,VTYPE,Pr_Code,GRP_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Ld_From,Ld_Nrtn) VALUES (?,?,?,'" & _
                    System.DateTime.Now.Date & "', ?,?,?,?,'" & VchrDatePick & "'," & Val(txtAmount.Text) & ",'0',?,?)"
                    Call AddLedgerParameters(txtLCode.Text, FirstHead, txtFromCode.Text)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()

                    CurrCmd.CommandText = "INSERT INTO Ledger_Trn (Company_Code,Fin_Yr,Cno,CDt,VTYPE,Pr_Code,GRP_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Ld_From,Ld_Nrtn) VALUES (?,?,?,'" & _
                    System.DateTime.Now.Date & "', ?,?,?,? ,'" & VchrDatePick & "','0'," & Val(txtAmount.Text) & ",?,?)"
                    Call AddLedgerParameters(txtFromCode.Text, SecondHead, txtLCode.Text)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()
                End If

                '''''''''''''': PURCHASE INVOICE
                ''Creditors Cr that to
                ''By Purchase Party Account Dr that from
                If pType = "PURCHASE VOUCHER" Then

                    ' A purchase reverses the sale: the party row is credited and the From party
                    ' row is debited.
                    CurrCmd.CommandText = "INSERT INTO Ledger_Trn (Company_Code,Fin_Yr,Cno,CDt,VTYPE,Pr_Code,GRP_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Ld_From,Ld_Nrtn) VALUES (?,?,?,'" & _
                                          System.DateTime.Now.Date & "', ?,?,?,?,'" & VchrDatePick & "','0'," & Val(txtAmount.Text) & ",?,?)"
                    Call AddLedgerParameters(txtLCode.Text, FirstHead, txtFromCode.Text)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()

                    CurrCmd.CommandText = "INSERT INTO Ledger_Trn (Company_Code,Fin_Yr,Cno,CDt,VTYPE,Pr_Code,GRP_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Ld_From,Ld_Nrtn) VALUES (?,?,?,'" & _
                                          System.DateTime.Now.Date & "', ?,?,?,? ,'" & VchrDatePick & "'," & Val(txtAmount.Text) & ",'0',?,?)"
                    Call AddLedgerParameters(txtFromCode.Text, SecondHead, txtLCode.Text)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()

                End If

                ''' -----------------Credit Note
                If pType = "CREDIT NOTE" Then

                    ' A credit note posts like a purchase: the party is credited and the From
                    ' party debited.
                    CurrCmd.CommandText = "INSERT INTO Ledger_Trn (Company_Code,Fin_Yr,Cno,CDt,VTYPE,Pr_Code,GRP_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Ld_From,Ld_Nrtn) VALUES (?,?,?,'" & _
                    System.DateTime.Now.Date & "', ?,?,?,?,'" & VchrDatePick & "','0'," & Val(txtAmount.Text) & ",?,?)"
                    Call AddLedgerParameters(txtLCode.Text, FirstHead, txtFromCode.Text)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()

                    CurrCmd.CommandText = "INSERT INTO Ledger_Trn (Company_Code,Fin_Yr,Cno,CDt,VTYPE,Pr_Code,GRP_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Ld_From,Ld_Nrtn) VALUES (?,?,?,'" & _
                    System.DateTime.Now.Date & "', ?,?,?,? ,'" & VchrDatePick & "'," & Val(txtAmount.Text) & ",'0',?,?)"
                    Call AddLedgerParameters(txtFromCode.Text, SecondHead, txtLCode.Text)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()

                End If


                ''' -----------------Debit Note
                If pType = "DEBIT NOTE" Then

                    ' A debit note posts like a sale: the party is debited and the From party
                    ' credited.
                    CurrCmd.CommandText = "INSERT INTO Ledger_Trn (Company_Code,Fin_Yr,Cno,CDt,VTYPE,Pr_Code,GRP_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Ld_From,Ld_Nrtn) VALUES (?,?,?,'" & _
                    System.DateTime.Now.Date & "', ?,?,?,?,'" & VchrDatePick & "'," & Val(txtAmount.Text) & ",'0',?,?)"
                    Call AddLedgerParameters(txtLCode.Text, FirstHead, txtFromCode.Text)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()

                    CurrCmd.CommandText = "INSERT INTO Ledger_Trn (Company_Code,Fin_Yr,Cno,CDt,VTYPE,Pr_Code,GRP_CODE,VCHRNO,VCHRDT,LD_AMTDR,LD_AMTCR,Ld_From,Ld_Nrtn) VALUES (?,?,?,'" & _
                    System.DateTime.Now.Date & "', ?,?,?,? ,'" & VchrDatePick & "','0'," & Val(txtAmount.Text) & ",?,?)"
                    Call AddLedgerParameters(txtFromCode.Text, SecondHead, txtLCode.Text)
                    CurrCmd.CommandType = CommandType.Text
                    CurrCmd.ExecuteNonQuery()

                End If

                ' Committing makes the deletes, the header write and both ledger rows take effect
                ' together.
                CurrTrans.Commit()
                CurrConn.Close()

                ' Flag 3 marks a saved voucher. Saving again keeps xControlNo, so the header is
                ' updated rather than inserted twice.
                Flag = 3
                MsgBox("Voucher Saved...")
                ' Balances are corrected only after the commit, for the party, the From party and
                ' any party the voucher held before.
                Call CorrectLedgerBalance(txtLCode.Text)
                Call CorrectLedgerBalance(txtFromCode.Text)
                ' A former party is corrected only when it differs from both current parties, so
                ' no balance is corrected twice.
                If xOldPrCode <> "" And xOldPrCode <> txtLCode.Text And xOldPrCode <> txtFromCode.Text Then Call CorrectLedgerBalance(xOldPrCode)
                If xOldFromCode <> "" And xOldFromCode <> txtLCode.Text And xOldFromCode <> txtFromCode.Text Then Call CorrectLedgerBalance(xOldFromCode)

            Catch ex As Exception
                ' A failure at any step inside the transaction also rolls back the header write,
                ' and the error text is shown.
                CurrTrans.Rollback()
                CurrConn.Close()
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' After a Yes, deletes the header and ledger rows by type and padded number rather than by
    ''' Cno, without a transaction. It then corrects the balances of the two parties the header
    ''' named.
    ''' </summary>
    Private Sub CmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim msgboxresult As DialogResult
        msgboxresult = MessageBox.Show("Do U Want to Delete the Record", "Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If msgboxresult = Windows.Forms.DialogResult.Yes Then
            txtVoucherNo.Text = Microsoft.VisualBasic.Right("000000" & Microsoft.VisualBasic.Trim(txtVoucherNo.Text), 6)
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            ' An open reader would block the next command on this shared connection.
            If Not CurrDr.IsClosed Then CurrDr.Close()
            Dim xOldPrCode As String = ""
            Dim xOldFromCode As String = ""
            ' The header's parties are read before it is deleted, because afterwards nothing is
            ' left to show whose balances changed.
            CurrCmd = New OleDbCommand("SELECT Pr_Code, Cn_Form FROM Consolidate_Trn WHERE VType=? And VchrNo=? ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@VType", If(vType, ""))
            CurrCmd.Parameters.AddWithValue("@VchrNo", txtVoucherNo.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.Read() Then
                xOldPrCode = CurrDr("Pr_Code").ToString
                xOldFromCode = CurrDr("Cn_Form").ToString
            End If
            CurrDr.Close()
            CurrCmd = New OleDbCommand("Delete FROM Consolidate_Trn  WHERE VType=? And VchrNo=? ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@VType", If(vType, ""))
            CurrCmd.Parameters.AddWithValue("@VchrNo", txtVoucherNo.Text)
            CurrCmd.ExecuteNonQuery()

            CurrCmd = New OleDbCommand("Delete FROM Ledger_Trn  WHERE VType=? And VchrNo=? ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@VType", If(vType, ""))
            CurrCmd.Parameters.AddWithValue("@VchrNo", txtVoucherNo.Text)
            CurrCmd.ExecuteNonQuery()
            CurrConn.Close()
            ' When no header matched, both codes stay empty and no balance is corrected.
            If xOldPrCode <> "" Then Call CorrectLedgerBalance(xOldPrCode)
            If xOldFromCode <> "" Then Call CorrectLedgerBalance(xOldFromCode)

            MessageBox.Show("Record Delete!")
        End If
    End Sub
    Private Sub CmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Clears the form and fetches the next number for this type again.
        Call ClearFields()
        Call GetVchrNo()
    End Sub
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The From party is found by name. The save uses its code from txtFromCode, which is cleared
    ''' if no name matches.
    ''' </summary>
    Private Sub cmbFrom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFrom.SelectedIndexChanged
        ' CmdSave also calls this handler before its From-party check, so the name shown at save
        ' time decides the code. When several parties share a name, only the first row read is
        ' used.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Name=? ", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Pr_Name", Me.cmbFrom.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            Me.txtFromCode.Text = CurrDr("Pr_Code").ToString
            SecondHead = CurrDr("Grp_Code").ToString
        Else
            Me.txtFromCode.Text = ""
        End If
        If Not CurrDr.IsClosed Then CurrDr.Close()
        CurrConn.Close()
    End Sub
End Class
