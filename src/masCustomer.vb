' Customer master form that lists Customer_Mas rows in a read-only grid, copies the selected row
' into edit controls, and saves or deletes records through the shared CurrConn and CurrCmd
' objects. Grid events record the entered row in cRow, and GridToText copies that row into the
' controls. FillDataInGrid runs whatever query strSQL holds, so every caller sets or keeps strSQL
' before calling it. Flag records the mode: Add sets 1, Edit and GridToText set 2, and a
' successful save sets 3. The form also works as a picker: Enter or a double-click copies the id,
' name and phone into ccCode, ccName and ccPhone, then closes the form.
Imports JalriVia.MainModule
Imports System.Data.OleDb
Imports System.Drawing.Printing

Public Class masCustomer
    Dim ds As New DataSet
    ''' <summary>
    ''' Replaced with a new BindingSource on every FillDataInGrid. The search code reaches it
    ''' through BindingContext(Grid.DataSource) to move the current position.
    ''' </summary>
    Private WithEvents bnd As BindingSource
    ''' <summary>
    ''' cmdSave refuses to run while Flag is 3. Because GridToText resets Flag to 2, viewing any row
    ''' allows a save again.
    ''' </summary>
    Private Flag As Integer
    ''' <summary>
    ''' Holds a copy of ProcedureName taken at load. It is compared with "CHELP", "DOCTOR", "DHELP"
    ''' and "PHELP" to change form placement, the Enter-key order, the Cust_Type searched and the
    ''' grid's Enter handling.
    ''' </summary>
    Dim PName As String
    Dim TabelName As String
    ''' <summary>
    ''' Every save writes this value into Cust_Type, so all records saved here are stored with type
    ''' "CUS".
    ''' </summary>
    Dim TableVar As String
    Dim tempCode As String
    Dim ZoneName As String

    ''' <summary>
    ''' Set by Grid_CellEnter. GridToText reads this row rather than Grid.CurrentRow, so the
    ''' controls show the last cell entered.
    ''' </summary>
    Dim cRow As Integer
    Dim cCol As Integer

    ''' <summary>
    ''' chkGlobal starts checked, so typing in the search box sends a new query to the database
    ''' instead of scanning only the rows already loaded.
    ''' </summary>
    Private Sub masCustomer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtpDOB.Format = DateTimePickerFormat.Custom
        dtpDOB.CustomFormat = "dd/MM/yyyy"

        dtpAniv.Format = DateTimePickerFormat.Custom
        dtpAniv.CustomFormat = "dd/MM/yyyy"

        dtpEngagem.Format = DateTimePickerFormat.Custom
        dtpEngagem.CustomFormat = "dd/MM/yyyy"

        PName = ProcedureName
        chkGlobal.Checked = True
        Grid.Font = New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point)

        TabelName = "Customer_Mas"
        TableVar = "CUS"
        If PName = "CHELP" Then
            Me.Location = New Point(MainForm.Width - Me.Width - 10, MainForm.Height - Me.Height - 10)
        End If

        ' With "CHELP" the form is placed 10 pixels in from the main form's bottom-right corner.
        ' For example, a main form 1024 wide and a form 400 wide give Left = 1024 - 400 - 10 =
        ' 614. Otherwise ScreenResOK decides between centering the panel and letting the form
        ' scroll and resize.
        If PName = "CHELP" Then
            Me.Location = New Point(MainForm.Width - Me.Width - 10, MainForm.Height - Me.Height - 10)
        Else
            If ScreenResOK Then '<----- Check res for fit
                Center_Form()
            Else
                ' --- Required for Form to fit lower res screens
                Me.AutoScroll = True
                Me.AutoSize = True
                Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
            End If
        End If
        ClearFields()
        ' Sets the starting query: only "CUS" rows, sorted by name. FillDataInGrid binds columns
        ' by position, so the column order in this list is what GridToText relies on.
        strSQL = "Select Cust_Name,Cust_Phone,Cust_Address,Cust_Discount,Cust_Id,Dob,Anniv,Engage FROM Customer_Mas WHERE Cust_Type='" & "CUS" & "' ORDER BY Cust_Name"
        FillDataInGrid()
        txtSearch.Focus()
    End Sub

    ''' <summary>
    ''' Maximizes the form and centers Panel1 in the primary screen's working area, using only 90%
    ''' of the height. For example, an 800-high area gives 720; a 500-high panel then gets Top =
    ''' (720 - 500) / 2 = 110. A 1280-wide area and a 600-wide panel give Left = 340.
    ''' </summary>
    Sub Center_Form()
        ' Center the form
        Dim workingHeight As Integer
        Dim workingWidth As Integer
        workingWidth = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Width
        workingHeight = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Height - (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Height * 0.1)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Panel1.Left = (workingWidth - Panel1.Width) / 2
        Panel1.Top = (workingHeight - Panel1.Height) / 2
    End Sub
    ''' <summary>
    ''' Only these four textboxes are passed to ClearTextbox; txtId and the three date pickers keep
    ''' their earlier values.
    ''' </summary>
    Private Sub ClearFields()
        ClearTextbox(New TextBox() {txtName, txtAddress, txtPhone, txtDPer})
    End Sub

    ''' <summary>
    ''' Opens CurrConn if it is closed, fills a new DataSet table with the rows returned by strSQL,
    ''' binds it through a new BindingSource, and formats the grid. It then calls GridToText so the
    ''' controls match the reloaded rows.
    ''' </summary>
    Private Sub FillDataInGrid()

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        Dim da As OleDbDataAdapter
        da = New OleDbDataAdapter(strSQL, CurrConn)
        Dim ds As New DataSet
        Dim cb As OleDbCommandBuilder
        cb = New OleDbCommandBuilder(da)

        ds.Clear()
        ' FillSchema runs before Fill so the table takes its column types and key information from
        ' the source.
        da.FillSchema(ds, SchemaType.Source, "Customer_Mas")
        da.Fill(ds, "Customer_Mas")

        bnd = New BindingSource
        bnd.DataMember = "Customer_Mas"
        bnd.DataSource = ds
        Grid.DataSource = bnd

        Grid.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Grid.GridColor = Color.SkyBlue
        Grid.AllowUserToResizeRows = True
        Grid.DefaultCellStyle.SelectionForeColor = Color.White
        ' "NA" only changes how empty cells look. GridToText tests the cell's Value for DBNull,
        ' not the text shown.
        Grid.DefaultCellStyle.NullValue = "NA"

        ' Headers and widths are set by position, so the first three columns of strSQL must stay
        ' name, phone and address.
        Grid.Columns(0).HeaderText = "Name"
        Grid.Columns(1).HeaderText = "Phone"
        Grid.Columns(2).HeaderText = "Address"

        Grid.Columns(0).Width = 150
        Grid.Columns(1).Width = 100
        Grid.Columns(2).Width = 200

        Grid.ReadOnly = True

        GridToText()
    End Sub

    ''' <summary>
    ''' Copies columns 0 to 7 of row cRow into the controls by position. A DBNull falls back to "-"
    ''' for text, "0" for the discount and today's date for the pickers. If the grid has no rows or
    ''' cRow is out of range, Grid.Item throws and the exception is swallowed; controls already
    ''' assigned keep their new values.
    ''' </summary>
    Private Sub GridToText()

        Try
            Flag = 2
            Dim tempRow As Integer
            tempRow = cRow

            txtName.Text = IIf(Not IsDBNull(Grid.Item(0, tempRow).Value), Grid.Item(0, tempRow).Value, "-")
            txtPhone.Text = IIf(Not IsDBNull(Grid.Item(1, tempRow).Value), Grid.Item(1, tempRow).Value, "-")
            txtAddress.Text = IIf(Not IsDBNull(Grid.Item(2, tempRow).Value), Grid.Item(2, tempRow).Value, "-")
            txtDPer.Text = IIf(Not IsDBNull(Grid.Item(3, tempRow).Value), Grid.Item(3, tempRow).Value, "0")
            txtId.Text = IIf(Not IsDBNull(Grid.Item(4, tempRow).Value), Grid.Item(4, tempRow).Value, "-")

            dtpDOB.Value = IIf(Not IsDBNull(Grid.Item(5, tempRow).Value), Grid.Item(5, tempRow).Value, Date.Today)

            dtpAniv.Value = IIf(Not IsDBNull(Grid.Item(6, tempRow).Value), Grid.Item(6, tempRow).Value, Date.Today)

            dtpEngagem.Value = IIf(Not IsDBNull(Grid.Item(7, tempRow).Value), Grid.Item(7, tempRow).Value, Date.Today)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reopens the shared connection if it is closed, then closes the form without setting ccCode,
    ''' ccName or ccPhone.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Pressing Enter moves through the fields in this order: name, address, phone, discount, date
    ''' of birth.
    ''' </summary>
    Private Sub txtName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        If e.KeyChar = vbCr Then
            txtAddress.Focus()
        End If
    End Sub

    Private Sub txtAddress_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddress.KeyPress
        If e.KeyChar = vbCr Then
            txtPhone.Focus()
        End If
    End Sub

    Private Sub txtPhone_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPhone.KeyPress
        If e.KeyChar = vbCr Then
            ' When PName is "DOCTOR", Enter in the phone box skips the discount field and goes
            ' straight to Save.
            If PName = "DOCTOR" Then
                cmdSave.Focus()
            Else
                txtDPer.Focus()
            End If

        End If
    End Sub

    Private Sub txtDPer_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDPer.KeyPress
        If e.KeyChar = vbCr Then
            dtpDOB.Focus()
        End If
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClearFields()
        cmdAdd.Focus()
    End Sub

    ''' <summary>
    ''' Deletes by the id in txtId after a Yes/No confirmation. The grid is then reloaded with the
    ''' current strSQL, so any active search filter stays in place.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If (txtName.Text = "") Then
            MsgBox("Please select the record to delete!")
            Exit Sub
        End If
        Try
            Dim t_answer As MsgBoxResult
            t_answer = MsgBox("Are U Sure??", MsgBoxStyle.YesNo, "Eh?")
            If t_answer = MsgBoxResult.Yes Then
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                CurrCmd = New OleDbCommand("Delete FROM Customer_Mas WHERE Cust_Id=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", txtId.Text)
                CurrCmd.ExecuteNonQuery()
                MessageBox.Show("Record Delete!")
                FillDataInGrid()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Proposes a new id: Max(Cust_Id) + 1, or 1 when the table is empty, because a null maximum
    ''' becomes 0. It then steps upward while a row with that id exists. For example, a maximum of
    ''' 41 proposes 42; if 42 is taken, it becomes 43.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim tempId As Integer
        ClearFields()

        Flag = 1
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT Max(Cust_Id) as id from Customer_Mas", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            While CurrDr.Read
                tempId = IIf(Not IsDBNull(CurrDr.Item("id")), CurrDr.Item("id"), 0)
                txtId.Text = (tempId + 1).ToString
            End While
        End If
        If Not CurrDr.IsClosed Then CurrDr.Close()

        'Check That Token
        Dim iExists As Boolean = True
        While iExists
            ' Val turns the textbox into a number, so only a numeric id is placed in the query
            ' text.
            CurrCmd = New OleDbCommand("SELECT * from Customer_Mas WHERE Cust_Id=" & Val(txtId.Text) & " ", CurrConn)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                ' Token exists, so try another
                txtId.Text = (Val(txtId.Text) + 1).ToString
            Else
                iExists = False
            End If
            If Not CurrDr.IsClosed Then CurrDr.Close()
            If iExists = False Then Exit While
        End While
        If Not CurrDr.IsClosed Then CurrDr.Close()
        txtName.Focus()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Flag = 2
        txtName.Focus()
    End Sub

    ''' <summary>
    ''' Flag 3 means the record was just saved, so a second click only clears the fields. Single
    ''' quotes are stripped from id, name, address and phone. An empty address becomes "-", an empty
    ''' phone stops the save, and a missing or non-numeric discount becomes "0".
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim rowAffected As Integer

        If Flag = 3 Then
            MsgBox("The record is already been saved.")
            ClearFields()
            cmdAdd.Focus()
            Exit Sub
        End If
        txtId.Text = Replace(txtId.Text, "'", "")
        txtName.Text = Replace(txtName.Text, "'", "")
        txtAddress.Text = Replace(txtAddress.Text, "'", "")
        txtPhone.Text = Replace(txtPhone.Text, "'", "")
        If txtAddress.Text.Length < 1 Then txtAddress.Text = "-"

        'always must enter a phone number
        If txtPhone.Text.Length < 1 Then
            MsgBox("Please fill the correct phone no...")
            txtPhone.Focus()
            Exit Sub
        End If

        If (txtDPer.Text = "" Or Not IsNumeric(txtDPer.Text)) Then txtDPer.Text = "0"

        ' Resets the connection to CurrString and starts a ReadCommitted transaction. CurrCmd must
        ' already hold a command object, because it is reused here rather than created. It also
        ' has to carry the transaction, since OleDb rejects commands on a connection that has a
        ' pending transaction unless they are enlisted in it.
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans

        Try
            strSQL = "SELECT * from Customer_Mas WHERE Cust_Id=" & Val(txtId.Text) & " "
            CurrCmd.CommandText = strSQL
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrDr = CurrCmd.ExecuteReader

            ' Whether a row with this id exists decides between UPDATE and INSERT; Flag does not
            ' affect this choice.
            Dim isUpdate As Boolean = CurrDr.HasRows
            If (isUpdate = False) Then
                ' The INSERT lists no Cust_Id, so txtId only affects the choice between insert and
                ' update.
                strSQL = "INSERT INTO Customer_Mas (Cust_Name,Cust_Address,Cust_Phone,Cust_Discount,Cust_Type,Dob,Anniv,Engage) " & _
                       "VALUES (?,?,?,?,?,?,?,?)"
            Else
                strSQL = "UPDATE Customer_Mas Set Cust_Name=?,Cust_Address=?" & _
                ",Cust_Phone=?" & _
                ",Cust_Discount=?" & _
                ",Cust_type=?,Dob=?,Anniv=?,Engage=?" & _
            " Where Cust_Id=?"
            End If
            If Not CurrDr.IsClosed Then CurrDr.Close()
            CurrCmd.CommandText = strSQL
            CurrCmd.CommandType = CommandType.Text
            ' OleDb binds "?" parameters by position, so these calls must follow the placeholder
            ' order. The ninth parameter, the id, is added only to fill the UPDATE's WHERE clause.
            ' CStr formats the dates with the current culture's date format.
            CurrCmd.Parameters.Clear()
            CurrCmd.Parameters.AddWithValue("?", txtName.Text)
            CurrCmd.Parameters.AddWithValue("?", txtAddress.Text)
            CurrCmd.Parameters.AddWithValue("?", txtPhone.Text)
            CurrCmd.Parameters.AddWithValue("?", txtDPer.Text)
            CurrCmd.Parameters.AddWithValue("?", TableVar)
            CurrCmd.Parameters.AddWithValue("?", CStr(dtpDOB.Value))
            CurrCmd.Parameters.AddWithValue("?", CStr(dtpAniv.Value))
            CurrCmd.Parameters.AddWithValue("?", CStr(dtpEngagem.Value))
            If isUpdate Then
                CurrCmd.Parameters.AddWithValue("?", Val(txtId.Text))
            End If
            CurrCmd.ExecuteNonQuery()
            CurrTrans.Commit()
            CurrConn.Close()

            ' After the commit, the grid reloads the full "CUS" list, which drops any search
            ' filter. FillDataInGrid calls GridToText, which sets Flag to 2, so Flag is set to 3
            ' only after the reload.
            strSQL = "Select Cust_Name,Cust_Phone,Cust_Address,Cust_Discount,Cust_Id,Dob,Anniv,Engage FROM Customer_Mas WHERE Cust_Type='" & "CUS" & "' ORDER BY Cust_Name"
            FillDataInGrid()
            Flag = 3

            txtSearch.Focus()

        Catch ex As Exception
            ' Any failure after the transaction starts rolls back both the lookup and the write,
            ' then shows the error message.
            CurrTrans.Rollback()
            CurrConn.Close()
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' searchType chooses the grid column to compare: 0 for name, 1 for phone, 2 for address. With
    ''' chkGlobal unchecked, the loaded rows are scanned for a case-insensitive prefix match. For
    ''' example, typing "ab" matches "Abdul" because both are uppercased and the first two
    ''' characters compared. With chkGlobal checked, a LIKE prefix query is built instead. An empty
    ''' search box leaves strSQL unchanged, so the previous query runs again.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged

        Dim i As Integer
        Dim tempSearch As String
        Dim tempItem As String
        Dim tempLen As Integer
        Dim ctgr As String
        Dim searchType As Integer
        Dim cm As CurrencyManager

        ' "%" is appended to the typed text so LIKE matches anything that follows the prefix.
        ctgr = "%"

        If RadioButton1.Checked = True Then
            searchType = 0
        ElseIf RadioButton2.Checked = True Then
            searchType = 1
        ElseIf RadioButton3.Checked = True Then
            searchType = 2
        Else
            searchType = 0
        End If
        tempSearch = UCase(Trim(txtSearch.Text))
        Try
            If txtSearch.Text <> "" And chkGlobal.Checked = False Then
                tempLen = Len(tempSearch)

                For i = 0 To Grid.RowCount - 1
                    tempItem = UCase(Grid.Item(searchType, i).Value)
                    tempItem = Microsoft.VisualBasic.Left(tempItem, tempLen)

                    ' On the first match, the binding position and the scroll position both move
                    ' to that row and the method returns without reloading. If no row matches, the
                    ' grid is reloaded with the unchanged strSQL.
                    If tempItem = tempSearch Then
                        cm = Me.BindingContext(Grid.DataSource)
                        cm.Position = i
                        Grid.FirstDisplayedScrollingRowIndex = i
                        GridToText()
                        Exit Sub
                    End If
                Next
            ElseIf txtSearch.Text <> "" And chkGlobal.Checked = True Then
                ' "DOCTOR" and "DHELP" search names among "DOC" rows regardless of the radio
                ' buttons. Single quotes in the search text are doubled so they stay inside the
                ' string literal.
                If PName = "DOCTOR" Or PName = "DHELP" Then
                    strSQL = "Select Cust_Name,Cust_Phone,Cust_Address,Cust_Discount,Cust_Id,Dob,Anniv,Engage FROM Customer_Mas Where Cust_Name Like '" & Replace(tempSearch, "'", "''") & ctgr & "' And Cust_Type='" & "DOC" & "' ORDER BY Cust_Name"
                Else
                    If RadioButton1.Checked = True Then
                        strSQL = "Select Cust_Name,Cust_Phone,Cust_Address,Cust_Discount,Cust_Id,Dob,Anniv,Engage FROM Customer_Mas Where Cust_Name Like '" & Replace(tempSearch, "'", "''") & ctgr & "' And Cust_Type='" & "CUS" & "' ORDER BY Cust_Name"
                    ElseIf RadioButton2.Checked = True Then
                        strSQL = "Select Cust_Name,Cust_Phone,Cust_Address,Cust_Discount,Cust_Id,Dob,Anniv,Engage FROM Customer_Mas Where Cust_Phone Like '" & Replace(tempSearch, "'", "''") & ctgr & "' And Cust_Type='" & "CUS" & "' ORDER BY Cust_Name"
                    ElseIf RadioButton3.Checked = True Then
                        strSQL = "Select Cust_Name,Cust_Phone,Cust_Address,Cust_Discount,Cust_Id,Dob,Anniv,Engage FROM Customer_Mas Where Cust_Address Like '" & Replace(tempSearch, "'", "''") & ctgr & "' And Cust_Type='" & "CUS" & "' ORDER BY Cust_Name"
                    End If
                End If
            End If
            FillDataInGrid()
            GridToText()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the current cell i rows from its position, staying in the same column. A target before
    ''' the first row or past the last row throws, and the catch leaves the position unchanged. For
    ''' example, +13 from row 90 of 95 rows does nothing.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        Try
            If (Grid.SelectedCells.Count > 0) Then
                Dim rowindex As Integer
                Dim colIndex As Integer
                Dim view As DataGridViewRow
                rowindex = Grid.CurrentCell.RowIndex
                colIndex = Grid.CurrentCell.ColumnIndex
                view = Grid.CurrentRow
                Grid.CurrentCell = Grid.Item(colIndex, rowindex + i)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' GridToText runs before the key is handled, so the controls hold the row under the cursor
    ''' when Enter was pressed. Enter moves to the next cell, wrapping to column 0 of the next row.
    ''' It then marks the key handled and returns that row's id, name and phone before closing. The
    ''' controls are not refreshed after the move.
    ''' </summary>
    Private Sub Grid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyDown
        Dim maxRows As Integer
        Dim maxColumns As Integer

        Call GridToText()

        If e.KeyCode = Keys.Enter Then
            maxColumns = Grid.ColumnCount
            maxRows = Grid.RowCount
            Dim cellContent As DataGridViewCell

            cellContent = Grid.CurrentCell
            If cellContent.ColumnIndex = maxColumns - 1 Then
                If cellContent.RowIndex < maxRows - 1 Then
                    Grid.CurrentCell = Grid.Item(0, cellContent.RowIndex + 1)
                End If
            Else
                Try
                    Grid.CurrentCell = Grid.Item(cellContent.ColumnIndex + 1, cellContent.RowIndex)
                Catch ex As Exception
                    Grid.CurrentCell = Grid.Item(cellContent.ColumnIndex, cellContent.RowIndex)

                End Try
            End If
            e.Handled = True
            ccCode = txtId.Text
            ccName = txtName.Text
            ccPhone = txtPhone.Text
            Me.Close()
        End If

    End Sub

    Private Sub Grid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid.DoubleClick
        ccCode = txtId.Text
        ccName = txtName.Text
        ccPhone = txtPhone.Text
        Me.Close()
    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        GridToText()
    End Sub

    Private Sub Grid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyUp
        GridToText()
    End Sub

    ''' <summary>
    ''' Enter in the grid returns the selection here only when PName is "PHELP".
    ''' </summary>
    Private Sub Grid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Grid.KeyPress
        If e.KeyChar = Chr(13) Then
            If PName = "PHELP" Then

                ccCode = txtId.Text
                ccName = txtName.Text
                ccPhone = txtPhone.Text
                Me.Close()
            End If
        End If

    End Sub
    ''' <summary>
    ''' A click refreshes the controls from cRow, which Grid_CellEnter has already updated.
    ''' </summary>
    Private Sub Grid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Grid.Click
        Dim row As Integer
        Dim col As Integer
        row = Grid.CurrentCellAddress.Y
        col = Grid.CurrentCellAddress.X
        GridToText()
    End Sub

    ''' <summary>
    ''' Lets the search box drive the grid: arrow keys move one row, and PageUp or PageDown move 13.
    ''' Focus goes briefly to the grid, then back to the search box with the caret at the end so
    ''' typing continues. The page keys do not call GridToText here.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown

        'This is used for navigation
        If e.KeyCode = Keys.Down Then
            Grid.Focus()
            MoveRow(+1)
            GridToText()
            txtSearch.Select(txtSearch.Text.Length, 0)
            txtSearch.Focus()
        End If

        If e.KeyCode = Keys.Up Then
            Grid.Focus()
            MoveRow(-1)
            GridToText()
            txtSearch.Select(txtSearch.Text.Length, 0)
            txtSearch.Focus()
        End If

        If e.KeyData = Keys.Back Then
            txtSearch.Focus()
            txtSearch.Select(txtSearch.Text.Length, 0)
        End If

        ' Clearing the text raises txtSearch_TextChanged, which reruns the current strSQL.
        If e.KeyData = Keys.Delete Then
            txtSearch.Text = ""
            txtSearch.Focus()
        End If

        If e.KeyData = Keys.PageDown Then
            Grid.Focus()
            MoveRow(+13)
            txtSearch.Select(txtSearch.Text.Length, 0)
            txtSearch.Focus()
        End If

        If e.KeyData = Keys.PageUp Then
            Grid.Focus()
            MoveRow(-13)
            txtSearch.Select(txtSearch.Text.Length, 0)
            txtSearch.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Records the entered cell for GridToText and clears the shared EnterKey flag.
    ''' </summary>
    Private Sub Grid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellEnter
        EnterKey = False
        cRow = e.RowIndex
        cCol = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' Enter returns the id, name and phone shown in the controls and closes the form. Esc clears
    ''' ccCode and ccName but leaves ccPhone unchanged before closing.
    ''' </summary>
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = Chr(13) Then
            ccCode = txtId.Text
            ccName = txtName.Text
            ccPhone = txtPhone.Text
            Me.Close()

        End If

        If e.KeyChar = Chr(27) Then
            ccCode = ""
            ccName = ""
            Me.Close()
        End If
    End Sub

    Private Sub dtpDOB_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDOB.ValueChanged
        Dim dt As DateTime
        dt = dtpDOB.Value

    End Sub

    Private Sub dtpAniv_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpAniv.ValueChanged
        Dim dt As DateTime
        dt = dtpAniv.Value

    End Sub

    Private Sub dtpEngagem_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpEngagem.ValueChanged
        Dim dt As DateTime
        dt = dtpEngagem.Value

    End Sub
End Class
