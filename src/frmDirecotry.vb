''' <summary>
''' Shows a telephone-diary table in a read-only grid and lets the user search it and add or edit an
''' entry through text boxes. Loading, global search and saving each set the shared strSQL query and
''' then call FillDataInGrid, which rebinds the grid on the shared CurrConn. Row clicks, arrow keys
''' and searches then call GridToText to copy the current row into txtID, txtName and
''' rtbInformation, which cmdSave_Click writes back.
''' </summary>
Public Class frmDirecotry
    Dim ds As New DataSet
    Private WithEvents bnd As BindingSource
    Private Sub frmDirecotry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Center_Form()
        strSQL = "Select ID,Name,Add_Phone FROM Telephone_Diary Order By Name"
        FillDataInGrid()
    End Sub

    Sub Center_Form()
        Dim width As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' The panel is centred in the top 85 percent of the working area: for a height of 1000, a
        ' 400-pixel panel gets Top (850 - 400) / 2 = 225.
        Dim height As Integer = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * (15 / 100))
        Me.WindowState = FormWindowState.Maximized
        Panel1.Left = (width - Panel1.Width) / 2
        Panel1.Top = (height - Panel1.Height) / 2
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' With txtID empty, Val returns 0 in cmdSave_Click, so the next save inserts unless a row
        ' has ID 0.
        txtName.Clear()
        txtID.Clear()
        rtbInformation.Clear()
        txtName.Focus()
    End Sub
    Private Sub FillDataInGrid()
        ' An open data reader blocks other commands on the same connection, so one left open by
        ' cmdSave_Click is closed first; CurrDr must already be assigned.
        If CurrDr.IsClosed = False Then
            CurrDr.Close()
        End If
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        Dim da As New OleDb.OleDbDataAdapter(strSQL, CurrConn)
        Dim ds As New DataSet
        Dim cmdBuilder As New OleDb.OleDbCommandBuilder(da)
        ds.Clear()  'clear the datasets
        ' FillSchema loads the source key and column details before Fill loads the rows; a new
        ' data set and binding source replace the old ones on each call.
        da.FillSchema(ds, SchemaType.Source, "Telephone_Diary")
        da.Fill(ds, "Telephone_Diary")  'fill in the datasets

        bnd = New BindingSource
        bnd.DataMember = "Telephone_Diary"
        bnd.DataSource = ds
        Grid.DataSource = bnd 'bind dataGrid to the datasets
        Grid.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Grid.GridColor = Color.SkyBlue
        Grid.AllowUserToResizeRows = True
        Grid.DefaultCellStyle.SelectionForeColor = Color.White
        Grid.DefaultCellStyle.NullValue = "NA"
        ' Headers and widths are set by position, so they rely on strSQL selecting ID, Name and
        ' Add_Phone in that order.
        Grid.Columns(0).HeaderText = "ID"
        Grid.Columns(1).HeaderText = "Name"
        Grid.Columns(2).HeaderText = "Particular"
        Grid.Columns(0).Width = 60
        Grid.Columns(1).Width = 150
        Grid.Columns(2).Width = 400
        Grid.ReadOnly = True
    End Sub
    Private Sub GridToText()
        Try
            ' With no current row this throws, the exception is ignored and the text boxes keep
            ' their old values.
            Dim i As Integer = Grid.CurrentRow.Index
            txtID.Text = IIf(Not IsDBNull(Grid.Item(0, i).Value), Grid.Item(0, i).Value, "")
            txtName.Text = IIf(Not IsDBNull(Grid.Item(1, i).Value), Grid.Item(1, i).Value, "")
            rtbInformation.Text = IIf(Not IsDBNull(Grid.Item(2, i).Value), Grid.Item(2, i).Value, "")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Grid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellClick
        GridToText()
    End Sub
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        ' Up and Down move the grid row and show it, then return focus to the search box with the
        ' caret at the end so typing can continue.
        If e.KeyCode = Keys.Down Then
            Grid.Focus()
            MoveRow(1)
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
        If e.KeyData = Keys.Delete Then
            ' Clearing raises TextChanged with empty text, which runs neither search branch and
            ' leaves any global filter in place.
            txtSearch.Text = ""
            txtSearch.Focus()
        End If
    End Sub
    Private Sub MoveRow(ByVal i As Integer)
        Dim r, c As Integer
        Dim Row As DataGridViewRow
        Try
            If Grid.SelectedCells.Count > 0 Then
                r = Grid.CurrentCell.RowIndex
                c = Grid.CurrentCell.ColumnIndex
                Row = Grid.CurrentRow
                ' Stepping past the first or last row makes Grid.Item throw; the exception is
                ' caught, so the selection stays put.
                Grid.CurrentCell = Grid.Item(c, r + i)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Dim intI As Integer
        Dim intTextLen As Integer
        Dim objCurrency As CurrencyManager
        Dim strTemp, strTempA As String
        Dim str_Search As String = "%"  'For Global Search
        strTempA = UCase(Trim(txtSearch.Text))
        Try
            ' General mode is a prefix match on Name: typing "sm" compares "SM" with the first two
            ' upper-cased characters of each name and selects the first match.
            If txtSearch.Text <> "" And chkGlobal.Checked = False And btnGeneral.Checked = True Then
                intTextLen = Len(strTempA)
                For intI = 0 To Grid.RowCount - 1
                    strTemp = UCase(Convert.ToString(Me.Grid.Item(1, intI).Value))
                    strTemp = Microsoft.VisualBasic.Left(strTemp, intTextLen)
                    If strTemp = strTempA Then
                        objCurrency = BindingContext(Me.Grid.DataSource)
                        objCurrency.Position = intI
                        Grid.FirstDisplayedScrollingRowIndex = intI
                        GridToText()
                        Exit Sub
                    End If
                Next
            ElseIf txtSearch.Text <> "" And chkGlobal.Checked = True Then
                ' Global mode reloads with a contains match; quotes are doubled, so O'Brien
                ' becomes '%O''Brien%'.
                strSQL = "Select ID,Name,Add_Phone FROM Telephone_Diary" & _
                " Where Name Like '" & str_Search & Replace(txtSearch.Text, "'", "''") & str_Search & "' Order By Name"
                FillDataInGrid()
            End If
            GridToText()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Telephone_Diary WHERE ID=" & Val(txtID.Text) & " ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Close()
            ' OleDb binds ? placeholders by position, not name, so parameters must be added as
            ' Name then Add_Phone.
            CurrCmd = New OleDb.OleDbCommand("UPDATE Telephone_Diary SET Name=?,Add_Phone=?" & _
            " WHERE Id=" & Val(txtID.Text) & "", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Name", txtName.Text)
            CurrCmd.Parameters.AddWithValue("@Add_Phone", rtbInformation.Text)
            CurrCmd.ExecuteNonQuery()
        Else
            CurrDr.Close()
            'INSERT new rows
            CurrCmd = New OleDb.OleDbCommand("Insert into Telephone_Diary (Name,Add_Phone) Values (?,?)", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Name", txtName.Text)
            CurrCmd.Parameters.AddWithValue("@Add_Phone", rtbInformation.Text)
            CurrCmd.ExecuteNonQuery()
        End If
        ' The full list is reloaded after saving, and GridToText shows whichever row is current
        ' after the rebind.
        strSQL = "Select ID,Name,Add_Phone FROM Telephone_Diary Order By Name"
        FillDataInGrid()
        GridToText()
    End Sub

    Private Sub cmdExportToExcell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportToExcell.Click
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
End Class
