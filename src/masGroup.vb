Imports System.Data.OleDb
Public Class masGroup
    Dim ds As New DataSet
    Private WithEvents bnd As BindingSource
    Dim Flag, CurrentRows As Integer
    Dim xSystem As String

    ''' <summary>
    ''' When ScreenResOK is true, the form is maximized and its panel is centred. Otherwise the form
    ''' scrolls and sizes itself to its content.
    ''' </summary>
    Private Sub masGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ScreenResOK = True Then
            Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        FillDataInGrid()
        ' A new group starts as primary. The grid is filled first, so the boxes are loaded before
        ' the name box takes focus.
        btnPrimary.Checked = True
        txtName.Focus()
        Flag = 0
    End Sub

    Sub Center_Form()
        Dim screen_w As Integer, screen_h As Integer

        screen_w = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Width
        ' Only 90% of the working-area height is used. For example, with a 1080-pixel height,
        ' screen_h is 1080 - 108 = 972.
        screen_h = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Height - (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Height * 0.1)
        Me.WindowState = FormWindowState.Maximized

        ' For example, with a 1920-pixel width and an 800 by 600 panel, Left is (1920 - 800) / 2 =
        ' 560 and Top is (972 - 600) / 2 = 186.
        Panel1.Left = CInt((screen_w - Panel1.Width) / 2)
        Panel1.Top = CInt((screen_h - Panel1.Height) / 2)
    End Sub

    Private Sub FillDataInGrid()
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If

        Dim oDataAdapter As OleDbDataAdapter
        ' GridToText reads cells by position, so it depends on this column order: 0 name, 1 type,
        ' 2 P/S, 3 code, 4 parent name, 5 super head, 6 ShowDtl and 7 Grp_System.
        oDataAdapter = New OleDbDataAdapter("Select Grp_Name,Grp_Type,Grp_Ps,Grp_Code,Grp_Uname,Grp_SuperHead,ShowDtl,Grp_System FROM Group_Mas ORDER BY Grp_Name", CurrConn)
        Dim ds As New DataSet

        Dim MyCmd As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(oDataAdapter)
        ds.Clear()
        ' FillSchema runs before Fill, so the DataSet table takes the source table's key and
        ' column constraints before any rows arrive.
        oDataAdapter.FillSchema(ds, SchemaType.Source, "Group_Mas")
        oDataAdapter.Fill(ds, "Group_Mas")
        bnd = New BindingSource()
        bnd.DataMember = "Group_Mas"
        bnd.DataSource = ds
        Grid.DataSource = bnd
        Grid.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Grid.GridColor = Color.SkyBlue
        Grid.AllowUserToResizeRows = True
        Grid.DefaultCellStyle.SelectionForeColor = Color.White
        ' Null cells display as "NA" only in the grid. GridToText tests the raw values and puts in
        ' its own defaults instead.
        Grid.DefaultCellStyle.NullValue = "NA"
        Grid.Columns(0).HeaderText = "Group Name"
        Grid.Columns(1).HeaderText = "Group Type"
        Grid.Columns(2).HeaderText = "Pri./Sec."

        Grid.Columns(0).Width = 250
        Grid.Columns(1).Width = 200
        Grid.Columns(2).Width = 70

        ' The grid is read-only, so every change goes through the boxes and the Save button.
        Grid.ReadOnly = True
    End Sub

    Private Sub GridToText()
        Dim xPrimSec As String
        Try
            ' When the grid has no current row, this line throws. The empty Catch then leaves the
            ' boxes as they were.
            Dim n As Integer = Grid.CurrentRow.Index 'find current row number
            ' Flag is set to 2 before the boxes are filled. Focusing the code box afterwards then
            ' keeps the loaded code instead of proposing a new one.
            Flag = 2
            txtName.Text = IIf(Not IsDBNull(Grid.Item(0, n).Value), Grid.Item(0, n).Value, "-")
            cmbType.Text = IIf(Not IsDBNull(Grid.Item(1, n).Value), Grid.Item(1, n).Value, "-")
            ' A row with no Grp_Ps is treated as primary.
            xPrimSec = IIf(Not IsDBNull(Grid.Item(2, n).Value), Grid.Item(2, n).Value, "P")
            txtCode.Text = IIf(Not IsDBNull(Grid.Item(3, n).Value), Grid.Item(3, n).Value, "0")
            cmbMainHead.Text = IIf(Not IsDBNull(Grid.Item(4, n).Value), Grid.Item(4, n).Value, "")
            If xPrimSec = "P" Then
                btnPrimary.Checked = True
            Else
                btnSec.Checked = True
            End If
            ' Any value other than "P" checks the secondary button. However, the parent label and
            ' combo appear only for exactly "S", so a value of "X" checks secondary but hides the
            ' combo.
            If xPrimSec = "S" Then
                Label3.Visible = True
            Else
                Label3.Visible = False
            End If
            If xPrimSec = "S" Then
                cmbMainHead.Visible = True
            Else
                cmbMainHead.Visible = False
            End If
            ' Grp_System falls back to "N" when null. That value is what lets cmdDelete_Click
            ' continue past its system-group check.
            cboSuperHead.Text = IIf(Not IsDBNull(Grid.Item(5, n).Value), Grid.Item(5, n).Value, "")
            Dim xdtl As String = IIf(Not IsDBNull(Grid.Item(6, n).Value), Grid.Item(6, n).Value, "")
            xSystem = IIf(Not IsDBNull(Grid.Item(7, n).Value), Grid.Item(7, n).Value, "N")
            ' Only the exact value "Y" ticks the detail box. Null or any other value clears it.
            If xdtl = "Y" Then
                chkDtl.Checked = True
            Else
                chkDtl.Checked = False
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub Grid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid.Click
        Dim CurrentRow As Integer = Grid.CurrentCellAddress.Y
        Dim CurrentColumn As Integer = Grid.CurrentCellAddress.X
        ' Both a click here and Grid_CellEnter reload the boxes from the current row.
        Call GridToText()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        txtName.ReadOnly = False
        ' Only the name is cleared. Type, code, P/S, parent, super head and detail keep the last
        ' loaded values.
        txtName.Clear()
        ' Focusing the code box runs txtCode_GotFocus. Flag becomes 1 only after this call, so
        ' whether a code is proposed depends on the Flag left by the previous action.
        txtCode.Focus()
        xSystem = "N"
        Flag = 1
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Flag 2 stops the code box from replacing the loaded code when it gets focus.
        Flag = 2
        GridToText()
        txtName.Focus()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim PSFlag As String = "P"
        ' Only the type is checked here. An empty name or code still goes on to the save.
        If cmbType.Text = "" Then
            MsgBox("Please Select the correct head..")
            cmbType.Focus()
            Exit Sub
        End If
        Dim UnderCode As String = "-"
        ' The code is uppercased before both the lookup and the write, so "a01" is matched and
        ' stored as "A01".
        txtCode.Text = UCase(txtCode.Text)
        Dim xDtl As String
        If chkDtl.Checked = True Then
            xDtl = "Y"
        Else
            xDtl = "N"
        End If

        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If

        ' If neither button is checked, PSFlag stays "P" but the parent combo keeps its text.
        If btnPrimary.Checked = True Then
            PSFlag = "P"
            cmbMainHead.Text = ""
        End If

        If btnSec.Checked = True Then
            PSFlag = "S"
        End If

        ' This runs whenever the combo has text, which a primary group has cleared above.
        If Not (cmbMainHead.Text = "") Then
            ' The parent's code is looked up by name. If the name is not found, UnderCode stays
            ' "-". If several groups share the name, the first row read supplies the code.
            CurrCmd = New OleDbCommand("Select Grp_Code FROM Group_Mas WHERE Grp_Name=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Grp_Name", cmbMainHead.Text)
            If Not CurrDr.IsClosed Then
                CurrDr.Close()
            End If
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                UnderCode = CurrDr.Item("Grp_Code")
            End If
            If Not CurrDr.IsClosed Then
                CurrDr.Close()
            End If
        End If

        Try


            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If

            ' Update versus insert is decided only by whether the code already exists, not by
            ' Flag. An existing "042" is overwritten with the box values, while an unused "043"
            ' becomes a new row.
            CurrCmd = New OleDbCommand("Select Grp_Name FROM Group_Mas WHERE Grp_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Grp_Code", txtCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                If Not CurrDr.IsClosed Then
                    CurrDr.Close()
                End If
                ' Grp_Code appears only in the WHERE clause, so an update never changes the code.
                ' Grp_System is not written.
                CurrCmd = New OleDbCommand("UPDATE Group_Mas SET Grp_Name=?,Grp_Type=?,Grp_PS=?,Grp_Under=?,Grp_UName=?,Grp_SuperHead=?,ShowDtl=? WHERE Grp_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Grp_Name", txtName.Text)
                CurrCmd.Parameters.AddWithValue("@Grp_Type", cmbType.Text)
                CurrCmd.Parameters.AddWithValue("@Grp_PS", PSFlag)
                CurrCmd.Parameters.AddWithValue("@Grp_Under", UnderCode)
                CurrCmd.Parameters.AddWithValue("@Grp_UName", cmbMainHead.Text)
                CurrCmd.Parameters.AddWithValue("@Grp_SuperHead", cboSuperHead.Text)
                CurrCmd.Parameters.AddWithValue("@ShowDtl", xDtl)
                CurrCmd.Parameters.AddWithValue("@Grp_Code", txtCode.Text)
                CurrCmd.ExecuteNonQuery()
                MessageBox.Show("Record Update")
            Else
                If Not CurrDr.IsClosed Then
                    CurrDr.Close()
                End If
                ' Grp_System is not among the inserted columns.
                CurrCmd = New OleDbCommand("INSERT INTO Group_Mas (Grp_Code,Grp_Name,Grp_Type,Grp_Ps,Grp_Under,Grp_Uname,Grp_SuperHead,ShowDtl) VALUES(?,?,?,?,?,?,?,?)", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Grp_Code", txtCode.Text)
                CurrCmd.Parameters.AddWithValue("@Grp_Name", txtName.Text)
                CurrCmd.Parameters.AddWithValue("@Grp_Type", cmbType.Text)
                CurrCmd.Parameters.AddWithValue("@Grp_Ps", PSFlag)
                CurrCmd.Parameters.AddWithValue("@Grp_Under", UnderCode)
                CurrCmd.Parameters.AddWithValue("@Grp_Uname", cmbMainHead.Text)
                CurrCmd.Parameters.AddWithValue("@Grp_SuperHead", cboSuperHead.Text)
                CurrCmd.Parameters.AddWithValue("@ShowDtl", xDtl)
                CurrCmd.ExecuteNonQuery()
                MessageBox.Show("Record Save")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' The grid is reloaded even when the save failed. Rebinding resets the current row; as at
        ' load, the code box then proposes a new code until a group is picked.
        Call FillDataInGrid()
        Flag = 0
        cmdAdd.Focus()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If

        ' xSystem comes from the last row loaded into the boxes. It is "N" after Add.
        If xSystem = "Y" Then
            MsgBox("Can Not MODIFY / DELETE the ledger. It is SYSTEM DESIGNED LEDGER.")
            Exit Sub
        End If

        ' Any row in Ledger_Trn carrying this code blocks deletion, before the confirmation is
        ' even asked.
        CurrCmd = New OleDbCommand("Select Grp_Code FROM Ledger_Trn WHERE Grp_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Grp_Code", txtCode.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            MsgBox("This code has transactions. Can not delete this code!")
            txtCode.Focus()
        ElseIf MessageBox.Show("Do U Want to Delete the Record", "Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If

            If Not CurrDr.IsClosed Then
                CurrDr.Close()
            End If
            CurrCmd = New OleDbCommand("Delete FROM Group_Mas WHERE Grp_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Grp_Code", txtCode.Text)
            CurrCmd.ExecuteNonQuery()
            MessageBox.Show("Record Delete!")
        End If
        ' The shared reader is closed on every path, so later commands on CurrConn can open their
        ' own reader.
        CurrDr.Close()
        Call FillDataInGrid()
        Flag = 0
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Only the name and type are cleared. Code, P/S, parent, super head, detail and Flag are
        ' unchanged.
        txtName.Clear()
        cmbType.Text = ""
        cmdAdd.Focus()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        Me.Close()
    End Sub

    Private Sub txtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        ' Enter moves the focus forward. Primary groups go code, name, type, primary button, Save.
        ' Secondary groups go from the secondary button through the parent combo to Save.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            cmbType.Focus()
        End If
    End Sub

    Private Sub cmbType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbType.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            btnPrimary.Focus()
        End If
    End Sub

    Private Sub btnPrimary_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrimary.GotFocus
        ' Visibility follows which button has focus, not which is checked.
        cmbMainHead.Visible = False
        Label3.Visible = False
    End Sub

    Private Sub btnSec_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSec.GotFocus
        cmbMainHead.Visible = True
        Label3.Visible = True
        ' Moving focus on to the combo runs cmbMainHead_GotFocus, which reloads the primary-group
        ' list.
        cmbMainHead.Focus()
    End Sub

    Private Sub btnPrimary_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnPrimary.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            cmdSave.Focus()
        End If
    End Sub

    Private Sub btnSec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnSec.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            cmbMainHead.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The list is queried again on every focus and holds only primary groups, so a parent is
    ''' always a primary group. The parent shown before the rebinding is shown again after it.
    ''' </summary>
    Private Sub cmbMainHead_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMainHead.GotFocus
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        Dim xHead As String = cmbMainHead.Text
        Dim oDataAdapter As OleDbDataAdapter
        oDataAdapter = New OleDbDataAdapter("SELECT Grp_Name FROM Group_Mas WHERE Grp_PS='P' ORDER By Grp_Name", CurrConn)
        Dim ds As New DataSet
        oDataAdapter.Fill(ds, "Group_Mas")
        cmbMainHead.DataSource = ds.Tables("Group_Mas").DefaultView
        cmbMainHead.DisplayMember = "Grp_Name"
        cmbMainHead.Text = xHead
    End Sub

    Private Sub cmbMainHead_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbMainHead.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            cmdSave.Focus()
        End If
    End Sub

    Private Sub txtCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.GotFocus
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If

        ' The proposed code is Max(Grp_Id)+1, padded to three digits: max 41 gives "042", an empty
        ' table gives "001", and 1233 keeps only "233". A code loaded from the grid (Flag 2) is
        ' kept, so saving updates that group.
        If Flag = 2 Then Exit Sub
        CurrCmd = New OleDbCommand("SELECT Max(Grp_Id) as id from Group_Mas", CurrConn)
        ' The aggregate query returns a single row, so the loop body runs once.
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            While CurrDr.Read
                Dim xid As Integer = IIf(Not IsDBNull(CurrDr.Item("id")), CurrDr.Item("id"), 0)
                txtCode.Text = (xid + 1).ToString
            End While
            txtCode.Text = Microsoft.VisualBasic.Right("000" & txtCode.Text, 3)
        End If
        CurrDr.Close()
    End Sub

    Private Sub txtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCode.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            txtName.Focus()
        End If
    End Sub

    Private Sub txtCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.Leave
        ' Only the exact text "999" is refused. Refocusing runs txtCode_GotFocus again, which
        ' replaces the text with a proposed code unless Flag is 2.
        If txtCode.Text = "999" Then
            MsgBox("This is a Reserve Code. Please change it")
            txtCode.Focus()
            Exit Sub
        End If
    End Sub


    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' Matching is a case-insensitive prefix test on the name column, and the first match in
        ' name order wins. For example, "ca" becomes "CA" and selects "Cash" before "Capital" if
        ' "Cash" sorts first.
        Dim SearchText As String = UCase(Trim(txtSearch.Text))
        Dim cnt, Totcnt As Integer

        Dim namePrefix As String
        Try
            If txtSearch.Text <> "" Then
                ' The test uses the untrimmed text but the trimmed length. Spaces alone give a
                ' length of 0, which matches the first row.
                Totcnt = Len(SearchText)
                For cnt = 0 To (Grid.RowCount - 1)
                    namePrefix = Strings.Left(UCase(Grid.Item(0, cnt).Value), Totcnt)
                    If namePrefix = SearchText Then
                        Dim CurrencyManagerObj As CurrencyManager
                        CurrencyManagerObj = CType(Me.BindingContext(Grid.DataSource), CurrencyManager)
                        ' Moving the position changes the grid's current row. That raises
                        ' Grid_CellEnter, which loads the found row into the boxes.
                        CurrencyManagerObj.Position = cnt
                        Exit For
                    End If
                Next cnt
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Grid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellEnter
        ' Every change of cell, including moves made by the search box, reloads the boxes and sets
        ' Flag to 2.
        GridToText()
    End Sub
End Class
