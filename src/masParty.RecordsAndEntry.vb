' Runs a party master form: a grid of Party_Detail rows, navigated through bnd, feeds GridToText,
' which copies the current row into the edit boxes. Add, Edit and Delete switch the form between a
' new record (Flag = 1) and edit mode (Flag = 2) and turn Save on or off. Typing a name moves the
' grid to the first row whose name begins with the typed text. All database work goes through the
' form-level CurrConn, CurrCmd and CurrDr, so the open reader is closed before the next command
' runs on the connection. Enter keys move focus through the entry boxes in a fixed order, and the
' group and city combos are filled from Group_Mas and City_Mas.
Imports System.Data.OleDb
Partial Public Class masParty
    Inherits System.Windows.Forms.Form

#Region "Function Part "
    ''' <summary>
    ''' Copies the current grid row into the edit boxes and puts the form in edit mode (Flag = 2).
    ''' If no row is current, or any column or lookup fails, the Catch turns Save off and, when a
    ''' row is current, shows the error; the boxes may be only partly refilled.
    ''' </summary>
    Private Sub GridToText()
        Try
            ' Edit mode is set first, so cmbGroup_GotFocus restores OldGroupType even when a later
            ' step throws.
            Flag = 2
            Dim xOTCS As String
            Dim w As Integer
            ' When the grid has no current row, CurrentRow is Nothing and this line throws; the
            ' Catch then turns Save off and shows no message.
            w = Me.Grid.CurrentRow.Index
            ' The column indexes follow the field order of the Party_Detail SELECT built in
            ' cmdDelete_Click, from 0 (Pr_Code) to 29 (TCSNotApply), so changing that list shifts
            ' every index read here.
            txtCode.Text = IIf(IsDBNull(Grid.Item(0, w).Value) = False, Grid.Item(0, w).Value, "")
            ' xOCode keeps the code as it was loaded, before any typing in the box.
            xOCode = txtCode.Text
            txtName.Text = IIf(IsDBNull(Grid.Item(1, w).Value) = False, Grid.Item(1, w).Value, "")
            ' Column 2 is the group code. It is kept for the Group_Mas lookup further down, while
            ' column 3's name fills the combo in the meantime.
            Dim xOGrp As String = IIf(IsDBNull(Grid.Item(2, w).Value) = False, Grid.Item(2, w).Value, "")
            oGroup = xOGrp
            cmbGroup.Text = IIf(IsDBNull(Grid.Item(3, w).Value) = False, Grid.Item(3, w).Value, "")
            Dim xOBalDr As String = IIf(IsDBNull(Grid.Item(4, w).Value) = False, Grid.Item(4, w).Value, "0")
            Dim xOBalCr As String = IIf(IsDBNull(Grid.Item(5, w).Value) = False, Grid.Item(5, w).Value, "0")
            ' The box shows the sum of the two columns, and the sign comes from the DR side. For
            ' example, DR 500 and CR 0 give 500 "DR", DR 0 and CR 300 give 300 "CR", and both zero
            ' give 0 "CR".
            txtObal.Text = Val(xOBalDr) + Val(xOBalCr)
            If Val(xOBalDr) > 0 Then
                cmbODbCr.Text = "DR"
            Else
                cmbODbCr.Text = "CR"
            End If
            txtAddress.Text = IIf(IsDBNull(Grid.Item(6, w).Value) = False, Grid.Item(6, w).Value, "")
            cmbCity.Text = IIf(IsDBNull(Grid.Item(7, w).Value) = False, Grid.Item(7, w).Value, "")
            txtPin.Text = IIf(IsDBNull(Grid.Item(8, w).Value) = False, Grid.Item(8, w).Value, "")
            txtPhone.Text = IIf(IsDBNull(Grid.Item(9, w).Value) = False, Grid.Item(9, w).Value, "")
            txtFax.Text = IIf(IsDBNull(Grid.Item(10, w).Value) = False, Grid.Item(10, w).Value, "")
            txtLicNo.Text = IIf(IsDBNull(Grid.Item(11, w).Value) = False, Grid.Item(11, w).Value, "")
            txtGSTNo.Text = IIf(IsDBNull(Grid.Item(12, w).Value) = False, Grid.Item(12, w).Value, "")
            txtContact.Text = IIf(IsDBNull(Grid.Item(13, w).Value) = False, Grid.Item(13, w).Value, "")
            txtMobNo.Text = IIf(IsDBNull(Grid.Item(14, w).Value) = False, Grid.Item(14, w).Value, "")
            ' A null Pr_Ps reads as "P", which takes the primary branch below.
            Dim xOPS As String = IIf(IsDBNull(Grid.Item(15, w).Value) = False, Grid.Item(15, w).Value, "P")
            Dim xUnder As String = IIf(IsDBNull(Grid.Item(16, w).Value) = False, Grid.Item(16, w).Value, "")
            txtPanNo.Text = IIf(IsDBNull(Grid.Item(17, w).Value) = False, Grid.Item(17, w).Value, "")
            txtAadhar.Text = IIf(IsDBNull(Grid.Item(18, w).Value) = False, Grid.Item(18, w).Value, "")
            txtEmail.Text = IIf(IsDBNull(Grid.Item(19, w).Value) = False, Grid.Item(19, w).Value, "")

            ' The closing amounts are rounded to two places, so 1234.567 shows as 1234.57. A null
            ' cell goes through Val and shows as 0.
            txtCbalDr.Text = Math.Round(Val(IIf(IsDBNull(Grid.Item(20, w).Value) = False, Grid.Item(20, w).Value, "N")), 2).ToString
            txtCbalCr.Text = Math.Round(Val(IIf(IsDBNull(Grid.Item(21, w).Value) = False, Grid.Item(21, w).Value, "N")), 2).ToString
            ' xSystem = "Y" blocks deletion in cmdDelete_Click, and a null value counts as "N".
            xSystem = IIf(IsDBNull(Grid.Item(22, w).Value) = False, Grid.Item(22, w).Value, "N")
            txtSilverOpen.Text = IIf(IsDBNull(Grid.Item(23, w).Value) = False, Grid.Item(23, w).Value, "0")
            txtGoldOpen.Text = IIf(IsDBNull(Grid.Item(24, w).Value) = False, Grid.Item(24, w).Value, "0")

            txtSilverOpenK.Text = IIf(IsDBNull(Grid.Item(25, w).Value) = False, Grid.Item(25, w).Value, "0")
            txtGoldOpenK.Text = IIf(IsDBNull(Grid.Item(26, w).Value) = False, Grid.Item(26, w).Value, "0")

            Dim xOBalDrK As String = IIf(IsDBNull(Grid.Item(27, w).Value) = False, Grid.Item(27, w).Value, "0")
            Dim xOBalCrK As String = IIf(IsDBNull(Grid.Item(28, w).Value) = False, Grid.Item(28, w).Value, "0")
            ' A null TCSNotApply defaults to "Y", which leaves chkTCS checked.
            xOTCS = IIf(IsDBNull(Grid.Item(29, w).Value) = False, Grid.Item(29, w).Value, "Y")
            ' The K balance uses the same sum-and-sign rule as the first opening balance.
            txtObalK.Text = Val(xOBalDrK) + Val(xOBalCrK)
            If Val(xOBalDrK) > 0 Then
                cmbODbCrK.Text = "DR"
            Else
                cmbODbCrK.Text = "CR"
            End If
            txtUnder.Text = xUnder
            xOUnder = xUnder
            ' Only "S" shows the under-party boxes. Any other value, including the "P" default,
            ' selects primary and hides them.
            If xOPS = "S" Then
                btnSecondary.Checked = True
                LblUnderParty.Visible = True
                lblUnderName.Visible = True
                txtUnder.Visible = True
            Else
                btnPrimary.Checked = True
                LblUnderParty.Visible = False
                lblUnderName.Visible = False
                txtUnder.Visible = False
            End If


            ' The connection may have been left closed, for example by GetVchrNo, so it is
            ' reopened before the lookups.
            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If
            ' Looks up the parent party's name by code. When no party matches, such as an empty
            ' code for a primary party, the label is blanked.
            CurrCmd = New OleDbCommand("SELECT Pr_Name FROM Party_Mas WHERE Pr_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", txtUnder.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                lblUnderName.Text = CurrDr("Pr_Name").ToString
            Else
                lblUnderName.Text = ""
            End If
            CurrDr.Close()
            ' Replaces the name from column 3 with the Group_Mas name for the code. If the code is
            ' not found, the column 3 text stays.
            CurrCmd = New OleDbCommand("SELECT Grp_name FROM Group_Mas WHERE Grp_code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Grp_code", xOGrp)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                cmbGroup.Text = CurrDr("Grp_Name").ToString
            End If
            CurrDr.Close()
            If xOTCS = "Y" Then
                chkTCS.Checked = True
            Else
                chkTCS.Checked = False
            End If

            ' These snapshots are taken after both lookups, so they hold what is displayed.
            ' cmbGroup_GotFocus puts OldGroupType back in edit mode.
            OldGroupType = cmbGroup.Text
            OldUnderParty = txtUnder.Text
            ' Loading a row never enables Save; cmdEdit_Click does that.
            cmdSave.Enabled = False
        Catch ex As Exception
            cmdSave.Enabled = False
            If Me.Grid.CurrentRow IsNot Nothing Then MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region "Control Event "


    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Edit keeps the code read-only, so only the other fields can change before Save.
        Flag = 2
        txtCode.ReadOnly = True
        cmdSave.Enabled = True
        txtName.Focus()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        ' A system ledger is refused before any query runs. xSystem comes from Pr_system in
        ' GridToText and is reset to "N" by ClearFields.
        If xSystem = "Y" Then
            MsgBox("Can Not DELETE the ledger. It is SYSTEM DESIGNED LEDGER.")
            Exit Sub
        End If
        ' Any Ledger_Trn row with this code is enough to refuse the delete.
        CurrCmd = New OleDbCommand("Select Pr_Code FROM Ledger_Trn WHERE Pr_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Pr_Code", txtCode.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            MsgBox("This code has transactions. Can not delete this code!")
            CurrDr.Close()
            txtCode.Focus()
        Else
            CurrDr.Close()
            ' Button1 makes Yes the default answer when Enter is pressed.
            Dim result As Integer = MessageBox.Show("Do U Want to Delete the Record", "Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = DialogResult.Yes Then
                If CurrConn.State = ConnectionState.Closed Then
                    CurrConn.Open()
                End If
                ' The reader from the transaction check has to be closed before another command
                ' runs on the same OleDb connection.
                If CurrDr.IsClosed = False Then
                    CurrDr.Close()
                End If
                CurrCmd = New OleDbCommand("Delete FROM Party_Mas WHERE Pr_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Pr_Code", Me.txtCode.Text)
                CurrCmd.ExecuteNonQuery()
                MessageBox.Show("Record Delete!")
            End If
        End If

        ' The grid is reloaded whichever branch ran above, including a refused or cancelled
        ' delete. An empty FilterCode lists all parties, and otherwise only that group's parties
        ' are listed.
        If FilterCode = "" Then
            ' This column order fixes the cell indexes that GridToText reads.
            strSQL = "Select Pr_Code,Pr_Name,Grp_Code,Grp_Name,Pr_OBalDr,Pr_OBalCr,Pr_Address,City_Name,City_Pin,Pr_Phone,Pr_Fax,Pr_Licence,Pr_GstNo,Pr_Cont,Pr_Mobile,Pr_Ps,Pr_Under,Pr_PanNo,Pr_AadharNo,Pr_Email,Pr_CamtDr,Pr_CAmtCr,Pr_system,Pr_SilverOpen,Pr_GoldOpen,Pr_SilverOpenK,Pr_GoldOpenK,Pr_OBalDrK,Pr_OBalCrK,TCSNotApply  FROM Party_Detail ORDER BY Pr_Name"
        Else
            ' Same columns and sort, limited to rows whose Grp_Code equals FilterCode.
            strSQL = "Select Pr_Code,Pr_Name,Grp_Code,Grp_Name,Pr_OBalDr,Pr_OBalCr,Pr_Address,City_Name,City_Pin,Pr_Phone,Pr_Fax,Pr_Licence,Pr_GstNo,Pr_Cont,Pr_Mobile,Pr_Ps,Pr_Under,Pr_PanNo,Pr_AadharNo,Pr_Email,Pr_CamtDr,Pr_CAmtCr,Pr_system,Pr_SilverOpen,Pr_GoldOpen,Pr_SilverOpenK,Pr_GoldOpenK,Pr_OBalDrK,Pr_OBalCrK,TCSNotApply  FROM Party_Detail WHERE Grp_Code='" & FilterCode & "' ORDER BY Pr_Name"
        End If
        Call FillDataInGrid()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        Me.Close()
    End Sub

    Private Sub cmdTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTop.Click
        ' Each navigation button moves the binding position, then GridToText reads the new
        ' CurrentRow. MoveNext on the last row stays there and reloads the same row.
        bnd.MoveFirst()
        GridToText()
    End Sub

    Private Sub cmdBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBottom.Click
        bnd.MoveLast()
        GridToText()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        bnd.MoveNext()
        GridToText()
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        bnd.MovePrevious()
        GridToText()
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Refresh only empties the boxes; Flag, Save and the grid are left as they were.
        ClearFields()
        cmdAdd.Focus()

    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' ClearFields runs before GetVchrNo, so the code it proposes is not wiped again.
        Flag = 1
        ClearFields()
        Call GetVchrNo()
        ' Group codes "005" and "006" preselect the matching group name, as LoadGroups also does.
        If FilterCode = "005" Then
            cmbGroup.Text = "Sundry Debtors"
        End If
        If FilterCode = "006" Then
            cmbGroup.Text = "Sundry Creditors"
        End If
        cmdSave.Enabled = True
        ' Unlike Edit, a new record lets the user overwrite the proposed code.
        txtCode.ReadOnly = False
        txtCode.Focus()
    End Sub
    ''' <summary>
    ''' Proposes the next free party code. It starts at row count + 1 and counts up until no
    ''' Party_Mas row has that code. With 10 rows whose codes are 1 to 9 and 11, it starts at 11,
    ''' finds it taken, and settles on 12. Codes are compared as text, so "12" does not match a
    ''' stored "012".
    ''' </summary>
    Private Sub GetVchrNo()
        Dim x As Integer

        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        CurrCmd = New OleDbCommand("SELECT COUNT(*) As ID FROM Party_Mas ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        CurrDr.Read()

        ' COUNT(*) returns a single row, and the null guard turns it into 0, so an empty table
        ' starts at 1.
        x = IIf(IsDBNull(CurrDr("ID")) = False, CurrDr("ID"), 0)
        If CurrDr.IsClosed = False Then
            CurrDr.Close()
        End If
        x = x + 1
        txtCode.Text = x.ToString
        If CurrDr.IsClosed = False Then
            CurrDr.Close()
        End If
        Dim CheckStatus As Boolean = True
        While CheckStatus = True

            CurrCmd = New OleDbCommand("SELECT * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", txtCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                ' txtGetVchrNo is updated only when the first candidate was taken.
                txtCode.Text = (Val(txtCode.Text) + 1).ToString
                txtGetVchrNo.Text = txtCode.Text
            Else

                CheckStatus = False
            End If
            If CurrDr.IsClosed = False Then
                CurrDr.Close()
            End If
            If CheckStatus = False Then
                Exit While
            End If
        End While
        CurrDr.Close()
        ' The shared connection is closed on the way out; the other handlers reopen it whenever
        ' they find it closed.
        CurrConn.Close()

    End Sub

    Private Sub ClearFields()
        txtCode.Clear()
        txtName.Clear()
        cmbGroup.Text = ""
        ' Mono keeps the old selection behind the cleared text, so a group set again by name
        ' would not show; the selection is cleared with it.
        cmbGroup.SelectedIndex = -1
        txtAddress.Clear()
        cmbCity.Text = ""
        txtPin.Clear()
        txtPhone.Clear()
        txtFax.Clear()
        txtLicNo.Clear()
        txtGSTNo.Clear()
        txtObal.Clear()
        txtEmail.Clear()
        txtContact.Clear()
        txtMobNo.Clear()
        txtAadhar.Clear()
        txtPanNo.Clear()
        txtSilverOpen.Clear()
        txtGoldOpen.Clear()
        txtSilverOpenK.Clear()
        txtGoldOpenK.Clear()
        txtObalK.Clear()
        txtCbalDr.Clear()
        txtCbalCr.Clear()
        txtUnder.Clear()
        lblUnderName.Text = ""
        ' New records start with TCS checked, matching GridToText's "Y" default for a null
        ' TCSNotApply.
        chkTCS.Checked = True
        xSystem = "N"
    End Sub

    Private Sub txtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCode.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Moves to the name box with the caret after any existing text.
            txtName.Select(txtName.Text.Length, 0)
            txtName.Focus()
        End If
    End Sub

    Private Sub txtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Only Enter is stopped on a blank name; Tab or the mouse can still leave the box.
            If txtName.Text <> "" Then
                cmbGroup.Focus()
            Else
                MsgBox("Name can not be blank !")
                txtName.Focus()
            End If
        End If
    End Sub

    Private Sub txtName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        Dim X As Integer, xLen As Integer, xCM As CurrencyManager
        Dim Name As String
        Dim xUCName As String
        ' The search is a case-insensitive prefix match on column 1. Typing "sh" matches a name
        ' starting "SHOP", and trailing spaces in the box are ignored.
        xUCName = UCase(Trim(txtName.Text))
        Try
            If txtName.Text <> "" Then
                xLen = Len(xUCName)
                ' The first match in grid order (sorted by Pr_Name) wins. Setting the
                ' CurrencyManager position moves the grid's current row, but the edit boxes are
                ' not refilled because GridToText is not called. Errors while scanning are
                ' swallowed.
                For X = 0 To Grid.RowCount - 1
                    Name = UCase(Grid.Item(1, X).Value)
                    Name = Strings.Left(Name, xLen)
                    If Name = xUCName Then
                        xCM = Me.BindingContext(Grid.DataSource)
                        xCM.Position = X
                        Exit Sub
                    End If
                Next
            End If
        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' Binds the group combo to every Group_Mas name in name order, then applies the same
    ''' "005"/"006" preselection as cmdAdd_Click.
    ''' </summary>
    Private Sub LoadGroups()
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        Dim da As New OleDbDataAdapter("SELECT Grp_Name FROM Group_Mas ORDER BY Grp_Name", CurrConn)
        Dim ds As New DataSet
        da.Fill(ds, "Group_Mas")
        Me.cmbGroup.DataSource = ds.Tables("Group_Mas").DefaultView
        Me.cmbGroup.DisplayMember = "Grp_Name"
        If FilterCode = "005" Then
            cmbGroup.Text = "Sundry Debtors"
        ElseIf FilterCode = "006" Then
            cmbGroup.Text = "Sundry Creditors"
        Else
            cmbGroup.Text = ""
        End If
    End Sub

    Private Sub cmbGroup_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGroup.GotFocus
        ' In edit mode, each time the combo gains focus its text is reset to the group captured by
        ' GridToText.
        If Flag = 2 Then
            cmbGroup.Text = OldGroupType
        End If
    End Sub

    Private Sub cmbGroup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbGroup.KeyPress
        If e.KeyChar = Chr(13) Then

            ' Moves on with the caret placed after the amount already in the box.
            txtObal.Select(txtObal.Text.Length, 0)
            txtObal.Focus()

        End If
    End Sub


    Private Sub txtObal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObal.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbODbCr.Focus()
        End If
    End Sub

    Private Sub cmbODbCr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbODbCr.KeyPress
        ' Enter moves through a fixed order: amount, DR/CR, silver, gold, the second balance and
        ' its DR/CR, then silver K, then address.
        If e.KeyChar = Chr(13) Then
            txtSilverOpen.Focus()
        End If
    End Sub

    Private Sub txtSilverOpen_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSilverOpen.KeyPress
        If e.KeyChar = Chr(13) Then
            txtGoldOpen.Focus()
        End If
    End Sub
    Private Sub txtGoldOpen_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGoldOpen.KeyPress
        If e.KeyChar = Chr(13) Then
            ' After gold, Enter goes to the second balance rather than to address.
            txtObalK.Focus()
        End If
    End Sub
    Private Sub txtObalK_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObalK.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbODbCrK.Focus()
        End If
    End Sub

    Private Sub cmbODbCrK_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbODbCrK.KeyPress
        If e.KeyChar = Chr(13) Then
            txtSilverOpenK.Focus()
        End If
    End Sub

    Private Sub txtSilverOpenK_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSilverOpenK.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter here skips txtGoldOpenK. That box's own Enter handler also leads to address.
            txtAddress.Focus()
        End If
    End Sub
    Private Sub txtGoldOpenK_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGoldOpenK.KeyPress
        If e.KeyChar = Chr(13) Then
            txtAddress.Select(txtAddress.Text.Length, 0)
            txtAddress.Focus()
        End If
    End Sub

    Private Sub txtAddress_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddress.KeyDown
        ' Enter is marked handled in KeyDown and focus moves to the city combo with its caret at
        ' the end. The KeyPress handler below repeats this if a carriage return still arrives.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            Me.ProcessTabKey(Not e.Shift)
            cmbCity.Select(cmbCity.Text.Length, 0)
            cmbCity.Focus()
        Else
            e.Handled = False
            MyBase.OnKeyUp(e)
        End If
    End Sub

    Private Sub txtAddress_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddress.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Removes the carriage return the Enter may leave in a multiline box. Quotes are
            ' left as typed; Save doubles them for its SQL.
            txtAddress.Text = Replace(txtAddress.Text, Chr(13), "")
            ' Trim also drops spaces at both ends of the address.
            txtAddress.Text = Trim(txtAddress.Text)
            cmbCity.Select(cmbCity.Text.Length, 0)
            cmbCity.Focus()
        End If
    End Sub

    Private Sub cmbCity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbCity.KeyPress
        If e.KeyChar = Chr(13) Then
            txtPin.Select(txtPin.Text.Length, 0)
            txtPin.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The city list is reloaded from City_Mas each time the combo gains focus, so newly added
    ''' cities appear. The typed text is saved first and put back after rebinding, because setting
    ''' DataSource changes the displayed text.
    ''' </summary>
    Private Sub cmbCity_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCity.GotFocus
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        Dim xCity As String = cmbCity.Text
        Dim da As New OleDbDataAdapter("SELECT City_Name FROM City_Mas ORDER BY City_Name", CurrConn)
        Dim ds As New DataSet
        da.Fill(ds, "City_Mas")
        Me.cmbCity.DataSource = ds.Tables("City_Mas").DefaultView
        Me.cmbCity.DisplayMember = "City_Name"
        cmbCity.Text = xCity

    End Sub

#End Region


End Class
