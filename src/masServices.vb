' Lists, searches, adds, edits and deletes rows of the Service_Mas table through the shared OLE DB
' connection CurrConn and command CurrCmd. The grid always shows the result of the shared query
' text strSQL, which FillDataInGrid runs and rebinds. Selecting a row by click or key copies it
' into the text boxes through GridToText and sets Flag to 2. Add sets Flag to 1, and Save turns
' Flag into an INSERT or UPDATE inside a transaction. When ProcedureName is "SHELP" the form acts
' as a pick list: Enter or a double-click puts the current code and name into ccCode and ccName
' and closes it.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
''' <summary>
''' Flag drives Save: 1 means a new row is being added, 2 means the row whose Serv_Id is in txtId is
''' updated, and 3 means the last Save has finished and its fields were cleared.
''' </summary>
Public Class masServices
    Dim ds As New DataSet
    Dim cb As OleDbCommandBuilder
    Private WithEvents bnd As BindingSource
    Dim Flag As Integer

    Dim tempCode As String
    Dim ZoneName As String

    ''' <summary>
    ''' Starts with the whole table sorted by name. In pick-list mode the form sits at a fixed
    ''' point; otherwise it is centred when ScreenResOK is set, or else grows and scrolls to fit.
    ''' </summary>
    Private Sub masServices_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call ClearFields()
        Grid.RowTemplate.Height = 40
        ' Checked means typed search text refilters the grid from the database; unchecked means it
        ' jumps to the first loaded row whose name starts with the text.
        chkGlobal.Checked = True
        strSQL = "Select Code,Services,Rate,Serv_Id FROM Service_Mas ORDER BY Services"
        Call FillDataInGrid()
        If ProcedureName = "SHELP" Then
            Me.Location = New System.Drawing.Point(200, 60)
        Else
            If ScreenResOK Then
                Call Center_Form()
            Else
                AutoScroll = True
                AutoSize = True
                AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
            End If
        End If
        txtSearch.Focus()

    End Sub

    ''' <summary>
    ''' Maximizes the form and centres Panel1 in the working area, using only 90% of the height.
    ''' Example: height 1000 gives 900, so a 300-high panel gets Top (900 - 300) / 2 = 300.
    ''' </summary>
    Public Sub Center_Form()
        ' Form Position adjust
        Dim ScreenWidth As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        Dim ScreenHeight As Integer = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.1)
        Me.WindowState = Windows.Forms.FormWindowState.Maximized
        Panel1.Left = (ScreenWidth - Panel1.Width) / 2
        Panel1.Top = (ScreenHeight - Panel1.Height) / 2
    End Sub

    Private Sub ClearFields()
        Call ClearTextbox(txtCode, txtName, txtRate)

    End Sub

#Region " Fill Grid "

    ''' <summary>
    ''' Runs whatever strSQL holds at call time, so a search filter stays in force until strSQL is
    ''' reset. Each call binds a fresh DataSet and BindingSource. Column settings by index assume
    ''' the SELECT lists Code, Services and Rate first, with Serv_Id fourth for GridToText. Any
    ''' error is shown in a message box.
    ''' </summary>
    Private Sub FillDataInGrid()

        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        Dim DA = New OleDbDataAdapter(strSQL, CurrConn)
        Dim dsGrid = New DataSet
        Try
            cb = New OleDbCommandBuilder(DA)
            dsGrid.Clear()
            ' Loading the schema first gives the table its source column types and key before the
            ' rows arrive.
            DA.FillSchema(dsGrid, SchemaType.Source, "Service_Mas")
            DA.Fill(dsGrid, "Service_Mas")
            bnd = New BindingSource
            bnd.DataMember = "Service_Mas"
            bnd.DataSource = dsGrid
            Grid.DataSource = bnd
            Grid.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            Grid.GridColor = Color.SkyBlue
            Grid.AllowUserToResizeRows = True
            Grid.DefaultCellStyle.SelectionForeColor = Color.White

            ' Changes only how null cells are shown, not the data.
            Grid.DefaultCellStyle.NullValue = "NA"
            Grid.Columns(0).HeaderText = "Code"
            Grid.Columns(1).HeaderText = "Services"
            Grid.Columns(2).HeaderText = "Rate"

            Grid.Columns(0).Width = 80
            Grid.Columns(1).Width = 300
            Grid.Columns(2).Width = 100
            Grid.ReadOnly = True

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
#End Region

#Region " Grid To Text "
    ''' <summary>
    ''' Copies the four cells of the current row into the text boxes and turns a DBNull cell into
    ''' "-". Flag is set before anything is read. If there is no current row the exception is
    ''' swallowed, so Flag becomes 2 while the fields keep their old values.
    ''' </summary>
    Private Sub GridToText()
        Try
            Flag = 2
            Dim i = Grid.CurrentRow.Index
            txtCode.Text = IIf(Not IsDBNull(Grid.Item(0, i).Value), Grid.Item(0, i).Value, "-")
            txtName.Text = IIf(Not IsDBNull(Grid.Item(1, i).Value), Grid.Item(1, i).Value, "-")
            txtRate.Text = IIf(Not IsDBNull(Grid.Item(2, i).Value), Grid.Item(2, i).Value, "-")
            txtId.Text = IIf(Not IsDBNull(Grid.Item(3, i).Value), Grid.Item(3, i).Value, "-")
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " Text Changed Service Name Search "

    ''' <summary>
    ''' Empty search text does nothing, so the grid keeps its last filter.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Dim I As Integer
        Dim LenTyped As Integer
        Dim bm As CurrencyManager
        Dim LeftOf As String
        Dim wildcardChar As String = "%"
        Dim str1 As String
        Dim strTemp As String
        str1 = UCase(txtSearch.Text)

        Try
            ' Local mode is a case-insensitive prefix match on the name column. Example: "co"
            ' finds "Consulting" but not "Deco", and only the first match is used.
            If txtSearch.Text <> "" And chkGlobal.Checked = False Then
                LenTyped = Len(str1)
                For I = 0 To Grid.RowCount - 1
                    strTemp = UCase(Grid.Item(1, I).Value)
                    LeftOf = Strings.Left(strTemp, LenTyped)
                    If LeftOf = str1 Then
                        ' The grid is bound to bnd, so moving this manager's position moves the
                        ' grid's current row.
                        bm = CType(Me.BindingContext(Grid.DataSource), CurrencyManager)
                        bm.Position = I
                        GridToText()
                        Exit For
                    End If
                Next I
            ElseIf txtSearch.Text <> "" And chkGlobal.Checked = True Then
                ' Single quotes are doubled and the text is wrapped in % on both sides for a
                ' substring match. Example: O'Neil becomes '%O''Neil%'.
                strSQL = "Select Code,Services,Rate,Serv_Id FROM Service_Mas WHERE Services Like '" + wildcardChar + Replace(txtSearch.Text, "'", "''") + wildcardChar + "'  ORDER BY Services"
                Call FillDataInGrid()
            End If
        Catch ex As Exception

        End Try


    End Sub

#End Region

#Region " Others "

    Private Sub Grid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid.Click
        Dim iCurRowIndex As Integer = Grid.CurrentCellAddress.Y
        Dim iCurColIndex As Integer = Grid.CurrentCellAddress.X
        Call GridToText()
    End Sub

    ''' <summary>
    ''' Passes the fields last loaded by GridToText back to the caller, but only in pick-list mode.
    ''' </summary>
    Private Sub Grid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid.DoubleClick
        If ProcedureName = "SHELP" Then
            ccCode = txtCode.Text
            ccName = txtName.Text
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Enter in the search box picks whatever row the arrow keys last loaded into the text boxes.
    ''' </summary>
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = Chr(13) Then
            If ProcedureName = "SHELP" Then
                ccCode = txtCode.Text
                ccName = txtName.Text
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        Call GridToText()
    End Sub

    ''' <summary>
    ''' KeyDown fires before the grid moves and KeyUp after it, so this refresh leaves the text
    ''' boxes matching the row finally reached.
    ''' </summary>
    Private Sub Grid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyUp
        Call GridToText()
    End Sub

    Private Sub Grid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyDown
        Call GridToText()
        If e.KeyCode = Keys.Enter Then
            Dim col As Integer = Grid.ColumnCount
            Dim row As Integer = Grid.RowCount
            Dim c As DataGridViewCell = Grid.CurrentCell
            ' Enter steps to the next cell, wrapping to column 0 of the next row. It stays put on
            ' the last cell, and like the KeyPress handlers it closes the form only in pick-list
            ' mode.
            If c.ColumnIndex = col - 1 Then
                If c.RowIndex < row - 1 Then
                    Grid.CurrentCell = Grid.Item(0, c.RowIndex + 1)
                End If
            Else
                Grid.CurrentCell = Grid.Item(c.ColumnIndex + 1, c.RowIndex)
            End If
            ' Marks the key as handled so the grid does not apply its own Enter move on top of the
            ' one above.
            e.Handled = True
            If ProcedureName = "SHELP" Then
                ccCode = txtCode.Text
                ccName = txtName.Text
                Me.Close()
            End If
        End If
    End Sub
    Private Sub Grid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Grid.KeyPress
        If e.KeyChar = Chr(13) Then
            If ProcedureName = "SHELP" Then
                ccCode = txtCode.Text
                ccName = txtName.Text
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter walks the entry fields in order code, name, rate, then the Save button.
    ''' </summary>
    Private Sub txtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCode.KeyPress
        If e.KeyChar = Chr(13) Then
            txtName.Focus()
        End If
    End Sub

    Private Sub txtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        If e.KeyChar = Chr(13) Then
            txtRate.Focus()
        End If
    End Sub

    Private Sub txtRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRate.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdSave.Focus()
        End If
    End Sub

#Region " KeyDown "

    ''' <summary>
    ''' Arrow and page keys move the grid's current row while typing focus and the caret stay at the
    ''' end of the search box. Page keys move 7 rows. Delete empties the box, which refilters
    ''' nothing. The final GridToText loads whichever row ends up current.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Down Then
            Grid.Focus()
            Call MoveRow(1)
            txtSearch.Select(txtSearch.Text.Length, 0)
            txtSearch.Focus()
        End If
        If e.KeyCode = Keys.Up Then
            Grid.Focus()
            Call MoveRow(-1)
            txtSearch.Select(txtSearch.Text.Length, 0)
            txtSearch.Focus()
        End If

        If e.KeyData = Keys.Back Then
            txtSearch.Focus()
            txtSearch.Select(txtSearch.Text.Length, 0)
        End If
        If e.KeyData = Keys.Delete Then
            txtSearch.Text = ""
            txtSearch.Focus()
        End If
        If e.KeyData = Keys.PageDown Then
            Grid.Focus()
            Call MoveRow(7)
            txtSearch.Select(txtSearch.Text.Length, 0)
            txtSearch.Focus()
        End If
        If e.KeyData = Keys.PageUp Then
            Grid.Focus()
            Call MoveRow(-7)
            txtSearch.Select(txtSearch.Text.Length, 0)
            txtSearch.Focus()
        End If
        Call GridToText()
    End Sub

#End Region

#Region " Move Row "

    ''' <summary>
    ''' Moves i rows in the same column. A target outside the grid throws and is ignored, so the
    ''' move is not clamped. Example: with 5 rows and row 2 current, MoveRow(7) asks for row 9 and
    ''' the grid stays on row 2.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        Dim row As Integer
        Dim col As Integer
        Try
            If Grid.SelectedCells.Count > 0 Then
                row = Grid.CurrentCell.RowIndex
                col = Grid.CurrentCell.ColumnIndex
                Dim selectedRow As DataGridViewRow = Grid.CurrentRow
                Grid.CurrentCell = Grid.Item(col, row + i)
            End If
        Catch ex As Exception

        End Try

    End Sub

#End Region

#End Region
#Region " Add "

    ''' <summary>
    ''' Proposes one more than the largest Serv_Id and copies it into txtCode as the default code.
    ''' On an empty table Max returns a single NULL row, so id is 0 and the proposal is "1". The
    ''' INSERT in Save leaves out Serv_Id, so this number reaches the database only as the code.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Call ClearFields()
        Flag = 1
        Dim id As Integer
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        CurrCmd = New OleDbCommand("SELECT Max(Serv_Id) as id from Service_Mas", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            While CurrDr.Read
                id = IIf(Not IsDBNull(CurrDr("id")), CurrDr("id"), 0)
                txtId.Text = (id + 1).ToString
            End While
            CurrDr.Close()
        End If

        txtCode.Text = txtId.Text

        Call FillDataInGrid()
        txtName.Focus()
    End Sub

#End Region

#Region " Save "

    ''' <summary>
    ''' Save runs the same way after success or failure: fields are cleared, Flag becomes 3 and the
    ''' full list is reloaded. So a second Save, even after a failed one, only shows the "already
    ''' saved" message. Any Flag other than 1 or 3 leads to the UPDATE, keyed on Val(txtId.Text),
    ''' which is 0 for an empty box.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        If Flag = 3 Then
            MsgBox("The record is already been saved.")
            Call ClearFields()
            Exit Sub
        End If

        ' Doubling quotes rewrites the text boxes themselves. It does not persist, because the
        ' fields are cleared at the end.
        txtId.Text = Replace(txtId.Text, "'", "''")
        txtCode.Text = Replace(txtCode.Text, "'", "''")

        ' Empty or non-numeric rates are stored as 0. Val then turns the text into the number
        ' written into the SQL.
        If txtRate.Text = "" Or Not IsNumeric(txtRate.Text) Then
            txtRate.Text = "0"
        End If
        If CurrConn.State = ConnectionState.Open Then
            CurrConn.Close()
        End If
        ' The connection is reopened from CurrString so the transaction starts on a fresh open
        ' connection. CurrCmd is then bound to it.
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans

        Try
            If Flag = 1 Then
                CurrCmd.CommandText = "INSERT INTO Service_Mas (Code,Services,Rate) VALUES ('" + txtCode.Text + "','" + Replace(txtName.Text, "'", "''") + "'," & Val(txtRate.Text) & ")"
            Else
                CurrCmd.CommandText = "UPDATE Service_Mas Set Services='" + Replace(txtName.Text, "'", "''") + "',Code='" + txtCode.Text + "',Rate=" & Val(txtRate.Text) & " Where Serv_Id=" & Val(txtId.Text) & ""
            End If
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrTrans.Commit()
            CurrConn.Close()
            Flag = 3

            Call FillDataInGrid()

            ' Setting the search text fires TextChanged, which can refilter by the saved name. The
            ' reset to the full query below replaces that result.
            txtSearch.Text = txtName.Text

        Catch ex As Exception
            CurrTrans.Rollback()
            CurrConn.Close()
            MessageBox.Show(ex.Message)
        End Try
        Call ClearFields()
        Flag = 3
        txtSearch.Focus()
        ' Restores the unfiltered query so later reloads show the whole table.
        strSQL = "Select Code,Services,Rate,Serv_Id FROM Service_Mas ORDER BY Services"
        Call FillDataInGrid()
    End Sub
#End Region

#Region " Edit "

    ''' <summary>
    ''' Only switches Save to UPDATE. The row to change must already have been loaded by selecting
    ''' it in the grid.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Flag = 2
        txtName.Focus()
    End Sub

#End Region

#Region " Delete "

    ''' <summary>
    ''' Deletes by the Serv_Id held in txtId, passed as a parameter, after a Yes/No prompt. The
    ''' reload uses the current strSQL, and the text boxes still hold the deleted row.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If txtName.Text = "" Then
            MsgBox("Please select the record to delete!")
            Exit Sub
        Else
            Dim ans As MsgBoxResult

            Try
                ans = MsgBox("Are U Sure??", MsgBoxStyle.YesNo, "Eh?")
                If ans = vbNo Then Exit Sub
                If CurrConn.State = ConnectionState.Closed Then
                    CurrConn.Open()
                End If
                CurrCmd = New OleDbCommand("Delete FROM Service_Mas WHERE Serv_Id=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", txtId.Text)
                CurrCmd.ExecuteNonQuery()
                MessageBox.Show("Record Delete!")
                FillDataInGrid()

            Catch ex As Exception
                MessageBox.Show(ex.Message)

            End Try

        End If
    End Sub

#End Region

#Region " Exit "

    ''' <summary>
    ''' Closes without setting ccCode or ccName, so a pick-list caller receives no selection.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

#End Region


End Class
