' Maintains one of several code/name master tables, each row linked to a parent row, with the
' table chosen by the value of ProcedureName when the form loads (sub-division to manufacturer,
' state to zone, city to state, area to city, sub-area to area, and salesman or MR to a head).
' Load stores the table and column names in fields, and every later query builds its SQL from
' them, so Load must run before the grid fill or any button handler. The grid lists existing rows,
' and GridToText copies the chosen row into the text boxes and combo. Save turns the parent name
' back into a parent code and then inserts or updates by code, after which the grid is reloaded.
Imports System.Drawing.Printing
Imports System.Data
Imports System.Data.OleDb
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Convert

Public Class masTwo
    ''' <summary>
    ''' Set in Load: Field1 is the code column, Field2 the name, Field3 the parent code and Field4
    ''' the parent name, which is the order Save fills its UPDATE and INSERT parameters in.
    ''' </summary>
    Dim TblName As String
    Dim Field1 As String
    Dim Field2 As String
    Dim Field3 As String
    Dim Field4 As String
    ''' <summary>
    ''' Numeric id column whose maximum seeds the next proposed code in cmdAdd_Click; it is a
    ''' different column from the Field1 code.
    ''' </summary>
    Dim KeyField As String
    Dim ds As New DataSet
    Dim dr1 As OleDbDataReader
    ''' <summary>
    ''' Rebuilt by every FillDataInGrid call; txtName_TextChanged moves the grid's current row
    ''' through the CurrencyManager bound to it.
    ''' </summary>
    Dim WithEvents bnd As BindingSource
    ''' <summary>
    ''' Set to 1 by Add and to 2 by Edit; txtName_KeyPress checks for 2 to decide whether to restore
    ''' the parent name or clear it.
    ''' </summary>
    Dim Flag As Integer
    Dim ProcName As String
    Dim tempCode As String
    Dim ZoneName As String
    Dim cRow As Integer
    Dim cCol As Integer
    ''' <summary>
    ''' Parent code of the current record, read from grid column 3 in GridToText and replaced in
    ''' Save by a lookup on the chosen parent name.
    ''' </summary>
    Dim ParentCode As String
    ''' <summary>
    ''' Parent name captured at the end of GridToText, so an edit keeps the parent the row had when
    ''' it was loaded.
    ''' </summary>
    Dim oMaster As String


    ''' <summary>
    ''' ProcName must exactly equal one of the seven strings below; for any other value the table
    ''' and column fields stay unset and the SQL built from them cannot run.
    ''' </summary>
    Private Sub masTwo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ProcName = ProcedureName
        If ProcName = "SUB DIVISION" Then
            TblName = "SubD_Mas"
            Field1 = "SubD_Code"
            Field2 = "SubD_Name"
            Field3 = "Man_Code"
            Field4 = "Man_Name"
            KeyField = "SubD_Id"
            HeaderText.Text = "SUB DIVISION MASTER"
            lblCode.Text = "SubDivision Code"
            lblName.Text = "SubDivision Name"
            lblRelation.Text = "Mfgr Name"
        ElseIf ProcName = "STATE" Then
            TblName = "State_Mas"
            Field1 = "State_Code"
            Field2 = "State_Name"
            Field3 = "Zone_Code"
            Field4 = "Zone_Name"
            KeyField = "State_Id"
            HeaderText.Text = "STATE MASTER"
            Me.Text = HeaderText.Text
            lblCode.Text = "State Code"
            lblName.Text = "State Name"
            lblRelation.Text = "Zone Name"
        ElseIf ProcName = "CITY" Then
            TblName = "City_Mas"
            Field1 = "City_Code"
            Field2 = "City_Name"
            Field3 = "State_Code"
            Field4 = "State_Name"
            KeyField = "City_Id"
            HeaderText.Text = "City MASTER"
            Me.Text = HeaderText.Text
            lblCode.Text = "City Code"
            lblName.Text = "City Name"
            lblRelation.Text = "State Name"
        ElseIf ProcName = "AREA" Then
            TblName = "Area_Mas"
            Field1 = "Ara_Code"
            Field2 = "Ara_Name"
            Field3 = "City_Code"
            Field4 = "City_Name"
            KeyField = "Ara_Id"
            HeaderText.Text = "AREA MASTER"
            lblCode.Text = "Area Code"
            lblName.Text = "Area Name"
            lblRelation.Text = "City Name"
        ElseIf ProcName = "SUBAREA" Then
            TblName = "SubArea_Mas"
            Field1 = "Sar_Code"
            Field2 = "Sar_Name"
            Field3 = "Ara_Code"
            Field4 = "Ara_Name"
            KeyField = "Sar_Id"
            HeaderText.Text = "Sub Area MASTER"
            lblCode.Text = "Sub-Area Code"
            lblName.Text = "Sub-Area Name"
            lblRelation.Text = "Area Name"
        ElseIf ProcName = "SALES MAN" Then
            TblName = "SalesMan_Mas"
            Field1 = "Emp_Code"
            Field2 = "Emp_Name"
            Field3 = "Emp_Head"
            Field4 = "Emp_HeadName"
            KeyField = "Emp_Id"
            HeaderText.Text = "Sales Man MASTER"
            lblCode.Text = "Sales Man Code"
            lblName.Text = "Sales Man Name"
            lblRelation.Text = "Head Name"
        ElseIf ProcName = "MR" Then
            TblName = "SalesMan_Mas"
            Field1 = "Emp_Code"
            Field2 = "Emp_Name"
            Field3 = "Emp_Head"
            Field4 = "Emp_HeadName"
            KeyField = "Emp_Id"
            HeaderText.Text = "MR MASTER"
            lblCode.Text = "MR Code"
            lblName.Text = "MR Name"
            lblRelation.Text = "Head Name"
        End If
        txtCode.Clear()
        txtName.Clear()
        cmdAdd.Focus()
        ' Runs after the branch because the query needs the table and column fields it sets.
        FillDataInGrid()
        txtName.Focus()
    End Sub

    ''' <summary>
    ''' Columns come back as code, name, parent name, parent code, with Field4 before Field3, and
    ''' the other handlers read grid columns 0 to 3 by those positions. Rows are sorted by name, so
    ''' the prefix search in txtName_TextChanged stops at the alphabetically first match.
    ''' </summary>
    Private Sub FillDataInGrid()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' For CITY this becomes "Select City_Code,City_Name,State_Name,State_Code FROM City_Mas
        ' ORDER BY City_Name"; for MR a WHERE Emp_Head='MR' clause is inserted before the ORDER
        ' BY.
        Dim da As New OleDbDataAdapter("Select " & Field1 & "," & Field2 & "," & Field4 & "," & Field3 & " FROM " & TblName & IIf(ProcName = "MR", " WHERE " & Field3 & "='MR'", "") & " ORDER BY " & Field2 & " ", CurrConn)
        Dim ds As New DataSet
        Dim cb As New OleDbCommandBuilder(da)
        ds.Clear()
        ' Loads the column types and key from the source table before the rows are filled in.
        da.FillSchema(ds, SchemaType.Source, TblName)
        da.Fill(ds, TblName)
        bnd = New BindingSource
        bnd.DataMember = TblName
        bnd.DataSource = ds
        Grid.DataSource = bnd
        Grid.DefaultCellStyle.WrapMode = DataGridViewTriState.[True]
        Grid.GridColor = Color.SkyBlue
        Grid.AllowUserToResizeRows = True
        Grid.DefaultCellStyle.SelectionForeColor = Color.White
        ' Only the display changes; the cell value stays DBNull, which is why GridToText appends
        ' "" to the parent columns.
        Grid.DefaultCellStyle.NullValue = "NA"
        Grid.Columns(0).HeaderText = "Code"
        Grid.Columns(1).HeaderText = "Name"
        Grid.Columns(2).HeaderText = "Child of"
        Grid.Columns(3).HeaderText = "Child Code"
        Grid.Columns(0).Width = 50
        Grid.Columns(1).Width = 250
        Grid.Columns(2).Width = 200
        Grid.Columns(3).Width = 200
        ' Records are never edited in the grid; all changes go through the text boxes and Save.
        Grid.ReadOnly = True
        txtCode.ReadOnly = True
        txtName.ReadOnly = False
    End Sub
    ''' <summary>
    ''' Copies the current grid row into the boxes. For the linked masters it then reads the parent
    ''' name again from the parent table by code, so the combo shows the parent's stored name rather
    ''' than the copy held in the child row. Salesman and MR get fixed text.
    ''' </summary>
    Private Sub GridToText()
        Dim CurrRow As Integer
        ' If the code or name cell is DBNull, or there is no current row, assigning it throws.
        ' The empty Catch then leaves the remaining boxes as they were.
        Try
            CurrRow = Grid.CurrentRow.Index
            txtCode.Text = Grid.Item(0, CurrRow).Value
            txtName.Text = Grid.Item(1, CurrRow).Value
            ' Appending "" turns a DBNull cell into an empty string instead of failing the
            ' assignment.
            cmbRelation.Text = Grid.Item(2, CurrRow).Value & ""
            ParentCode = Grid.Item(3, CurrRow).Value & ""

            If ProcedureName = "CITY" Then
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                ' OLE DB binds ? placeholders by position, so the parameter name "@Code" is only a
                ' label.
                CurrCmd = New OleDbCommand("Select State_Name FROM State_Mas WHERE State_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Code", ParentCode & "")
                CurrDr = CurrCmd.ExecuteReader
                ' When no parent matches the code, the combo keeps the parent name taken from grid
                ' column 2.
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    cmbRelation.Text = CurrDr("State_Name")
                End If
                ' The shared reader is closed so later commands on CurrConn can open their own.
                If Not CurrDr.IsClosed Then CurrDr.Close()
            ElseIf ProcedureName = "SUB DIVISION" Then
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                CurrCmd = New OleDbCommand("Select Man_Name FROM Mfgr_Mas WHERE Man_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Code", ParentCode & "")
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    cmbRelation.Text = CurrDr("Man_Name")
                End If
                If Not CurrDr.IsClosed Then CurrDr.Close()
            ElseIf ProcedureName = "STATE" Then
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                CurrCmd = New OleDbCommand("Select Zone_Name FROM Zone_Mas WHERE Zone_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Code", ParentCode & "")
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    cmbRelation.Text = CurrDr("Zone_Name")
                End If
                If Not CurrDr.IsClosed Then CurrDr.Close()
            ElseIf ProcedureName = "AREA" Then
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                CurrCmd = New OleDbCommand("Select City_Name FROM City_Mas WHERE City_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Code", ParentCode & "")
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    cmbRelation.Text = CurrDr("City_Name")
                End If
                If Not CurrDr.IsClosed Then CurrDr.Close()
            ElseIf ProcedureName = "SUBAREA" Then
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                CurrCmd = New OleDbCommand("Select Ara_Name FROM Area_Mas WHERE Ara_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Code", ParentCode & "")
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    cmbRelation.Text = CurrDr("Ara_Name")
                End If
                If Not CurrDr.IsClosed Then CurrDr.Close()
            ElseIf ProcedureName = "SALES MAN" Then
                cmbRelation.Text = "SALESMAN"
            ElseIf ProcedureName = "MR" Then
                cmbRelation.Text = "MR"

            End If
            ' Saved so that a keystroke in the name box during an edit can put this parent back.
            oMaster = cmbRelation.Text
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Any click on the grid reloads the boxes from whichever row is current afterwards.
    ''' </summary>
    Private Sub Grid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Grid.Click
        Dim CurrColumn As Integer
        Dim CurrRow As Integer
        CurrRow = Grid.CurrentCellAddress.Y
        CurrColumn = Grid.CurrentCellAddress.X
        GridToText()
    End Sub

    Private Sub txtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCode.KeyPress
        ' Enter moves the user through the boxes in order: code, name, parent, then Save.
        If e.KeyChar = Chr(13) Then txtName.Focus()
    End Sub

    ''' <summary>
    ''' Runs on every keystroke, not just Enter. In edit mode (Flag 2) the combo returns to the
    ''' row's parent name, and otherwise it is cleared, so a new record needs its parent chosen
    ''' after the name is typed.
    ''' </summary>
    Private Sub txtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        If e.KeyChar = Chr(13) Then cmbRelation.Focus()
        If Flag = 2 Then
            cmbRelation.Text = oMaster
        Else
            cmbRelation.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Incremental search: the trimmed, upper-cased text is compared with the same-length prefix of
    ''' each upper-cased name. Typing "ab" gives b=2, and a name "Abbott Road" becomes "ABBOTT
    ''' ROAD", whose first 2 characters "AB" match. Only the current row moves; the boxes are not
    ''' reloaded.
    ''' </summary>
    Private Sub txtName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        Dim SearchText As String = UCase(Trim(txtName.Text))
        Try
            If (txtName.Text <> "") Then
                Dim a As Integer
                Dim b As Integer = Len(SearchText)
                Dim ch As String
                For a = 0 To Grid.RowCount - 1
                    ch = UCase(Grid.Item(1, a).Value)
                    ch = Microsoft.VisualBasic.Left(ch, b)
                    If ch = SearchText Then
                        ' Setting the position on the grid's binding changes its current row
                        ' without taking focus from the name box.
                        Dim cm As CurrencyManager = DirectCast(Me.BindingContext(Grid.DataSource), CurrencyManager)
                        cm.Position = a
                        Return
                    End If

                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the parent list from its table, sorted by name, each time the combo gets focus, so
    ''' the names offered are ones Save's name-to-code lookup can find.
    ''' </summary>
    Private Sub cmbRelation_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRelation.GotFocus
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        If ProcName = "SUB DIVISION" Then
            Dim da As New OleDbDataAdapter("Select Man_Name FROM Mfgr_Mas Order By Man_Name", CurrConn)
            Dim ds As New DataSet
            da.Fill(ds, "Mfgr_Mas")
            cmbRelation.DataSource = ds.Tables("Mfgr_Mas").DefaultView
            cmbRelation.DisplayMember = "Man_Name"
        ElseIf ProcName = "STATE" Then
            Dim da As New OleDbDataAdapter("Select Zone_Name FROM Zone_Mas Order By Zone_Name", CurrConn)
            Dim ds As New DataSet
            da.Fill(ds, "Zone_Mas")
            cmbRelation.DataSource = ds.Tables("Zone_Mas").DefaultView
            cmbRelation.DisplayMember = "Zone_Name"
        ElseIf ProcName = "CITY" Then
            Dim da As New OleDbDataAdapter("Select State_Name FROM State_Mas Order By State_Name", CurrConn)
            Dim ds As New DataSet
            da.Fill(ds, "State_Mas")
            cmbRelation.DataSource = ds.Tables("State_Mas").DefaultView
            cmbRelation.DisplayMember = "State_Name"
        ElseIf ProcName = "AREA" Then
            Dim da As New OleDbDataAdapter("Select City_Name FROM City_Mas Order By City_Name", CurrConn)
            Dim ds As New DataSet
            da.Fill(ds, "City_Mas")
            cmbRelation.DataSource = ds.Tables("City_Mas").DefaultView
            cmbRelation.DisplayMember = "City_Name"
        ElseIf ProcName = "SUBAREA" Then
            Dim da As New OleDbDataAdapter("Select Ara_Name FROM Area_Mas Order By Ara_Name", CurrConn)
            Dim ds As New DataSet
            da.Fill(ds, "Area_Mas")
            cmbRelation.DataSource = ds.Tables("Area_Mas").DefaultView
            cmbRelation.DisplayMember = "Ara_Name"
        ElseIf ProcName = "SALES MAN" Then
            cmbRelation.Text = "SALESMAN"
        ElseIf ProcName = "EMPLOYEE" Then
            cmbRelation.Text = "EMPLOYEE"
        ElseIf ProcName = "MR" Then
            cmbRelation.Text = "MR"
        End If
    End Sub
    Private Sub cmbRelation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbRelation.KeyPress
        ' Enter in the parent combo sends focus to Save.
        If e.KeyChar = Chr(13) Then cmdSave.Focus()
    End Sub


    ''' <summary>
    ''' The boxes are reloaded on both key press and key release in the grid.
    ''' </summary>
    Private Sub Grid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyUp
        GridToText()
    End Sub
    Private Sub Grid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyDown
        GridToText()
    End Sub
    ''' <summary>
    ''' Lets the user walk the grid while typing in the name box. Up and Down move one row and
    ''' reload the boxes. PageUp and PageDown move 13 rows but do not call GridToText, so the boxes
    ''' keep the old row. Each case puts the caret back at the end of the name.
    ''' </summary>
    Private Sub txtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyDown
        If e.KeyCode = Keys.Down Then
            Grid.Focus()
            MoveRow(1)
            GridToText()
            txtName.Select(txtName.Text.Length, 0)
            txtName.Focus()
        End If
        If e.KeyCode = Keys.Up Then
            Grid.Focus()
            MoveRow(-1)
            GridToText()
            txtName.Select(txtName.Text.Length, 0)
            txtName.Focus()
        End If
        If e.KeyData = Keys.Back Then
            txtName.Focus()
            txtName.Select(txtName.Text.Length, 0)
        End If
        If e.KeyData = Keys.Delete Then
            txtName.Text = ""
            txtName.Focus()
        End If
        If e.KeyData = Keys.PageDown Then
            Grid.Focus()
            ' A jump past either end fails inside MoveRow and is swallowed, so nothing moves; at
            ' row 5 of 10 rows, the target row 18 does not exist and the current row stays at 5.
            MoveRow(13)
            txtName.Select(txtName.Text.Length, 0)
            txtName.Focus()
        End If
        If e.KeyData = Keys.PageUp Then
            Grid.Focus()
            MoveRow(-13)
            txtName.Select(txtName.Text.Length, 0)
            txtName.Focus()
        End If
        If e.KeyData = Keys.F7 Then
            Grid.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Moves the current cell i rows up or down in the same column. It does nothing when no cell is
    ''' selected or the target row is out of range.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        Dim Row As DataGridViewRow
        Dim row1 As Integer
        Dim col1 As Integer
        Try
            If Grid.SelectedCells.Count > 0 Then
                row1 = Grid.CurrentCell.RowIndex
                col1 = Grid.CurrentCell.ColumnIndex
                Row = Grid.CurrentRow
                Grid.CurrentCell = Grid.Item(col1, row1 + i)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Records the entered cell's position and clears EnterKey each time a cell is entered.
    ''' </summary>
    Private Sub Grid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellEnter
        EnterKey = False
        cRow = e.RowIndex
        cCol = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' Proposes a new code one higher than the largest KeyField value, then keeps adding one while
    ''' a row already uses that code in Field1. With a max id of 7 and code 8 taken, the result is
    ''' 9; for an empty table Max returns DBNull, which becomes 0, giving code "1".
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim a As Integer
        Dim c As Boolean
        txtCode.ReadOnly = False
        txtName.ReadOnly = False
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT Max(" & KeyField & ") as id from " & TblName & "", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            While CurrDr.Read
                a = IIf(Not IsDBNull(CurrDr("id")), CurrDr("id"), 0)
                txtCode.Text = (a + 1).ToString
            End While
        End If
        If Not CurrDr.IsClosed Then CurrDr.Close()
        c = True
        Do While (c = True)
            CurrCmd = New OleDbCommand("SELECT * from " & TblName & " WHERE " & Field1 & "=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Code", txtCode.Text)
            ' The reader from the previous pass must be closed before the command runs again.
            If Not CurrDr.IsClosed Then CurrDr.Close()
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                txtCode.Text = (Val(txtCode.Text) + 1).ToString
            Else
                c = False
            End If
            If Not CurrDr.IsClosed Then CurrDr.Close()
            If c = False Then Exit Do
        Loop
        txtName.ReadOnly = False
        txtName.Clear()
        txtCode.Focus()
        Flag = 1
    End Sub

    ''' <summary>
    ''' Needs a record loaded from the grid. The code is locked so that Save's existence check finds
    ''' the same row and updates it.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If txtCode.Text = "" Then
            MsgBox("Nothing to modify!")
            Exit Sub
        End If
        tempCode = txtCode.Text
        txtCode.ReadOnly = True
        txtName.ReadOnly = False
        Flag = 2
        txtName.Focus()
    End Sub

    ''' <summary>
    ''' Steps run in order: check the code, strip apostrophes, resolve the parent name to
    ''' ParentCode, then insert or update. Whether it inserts or updates depends on whether the code
    ''' already exists, not on Flag.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim dr As OleDbDataReader
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        If txtCode.Text = "" Then
            MsgBox("Nothing to Save!")
            Exit Sub
        End If
        txtCode.Text = Replace(txtCode.Text, "'", "")
        txtName.Text = Replace(txtName.Text, "'", "")
        cmbRelation.Text = Replace(cmbRelation.Text, "'", "")

        ' An empty parent is rejected unless ProcedureName is "MFGR".
        If cmbRelation.Text = "" And ProcedureName <> "MFGR" Then
            MsgBox("Please Select Parent Article")
            cmbRelation.Focus()
            Exit Sub
        End If

        ' Each linked master looks up the parent code by the chosen name and takes the first row
        ' if names repeat. A name that is not in the table stops the save and returns focus to the
        ' combo.
        If ProcedureName = "CITY" Then
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("Select State_Code FROM State_Mas WHERE State_Name=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Name", cmbRelation.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                ParentCode = CurrDr("State_Code")
                If Not CurrDr.IsClosed Then CurrDr.Close()
            Else
                If Not CurrDr.IsClosed Then CurrDr.Close()
                MsgBox("No such state found.")
                cmbRelation.Focus()
                Exit Sub
            End If
        ElseIf ProcedureName = "SUB DIVISION" Then
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("Select Man_Code FROM Mfgr_Mas WHERE Man_Name=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Name", cmbRelation.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                ParentCode = CurrDr("Man_Code")
                If Not CurrDr.IsClosed Then CurrDr.Close()
            Else
                If Not CurrDr.IsClosed Then CurrDr.Close()
                MsgBox("No such manufacturer found.")
                cmbRelation.Focus()
                Exit Sub
            End If
        ElseIf ProcedureName = "STATE" Then
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("Select Zone_Code FROM Zone_Mas WHERE Zone_Name=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Name", cmbRelation.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                ParentCode = CurrDr("Zone_Code")
                If Not CurrDr.IsClosed Then CurrDr.Close()
            Else
                If Not CurrDr.IsClosed Then CurrDr.Close()
                MsgBox("No such zone found.")
                cmbRelation.Focus()
                Exit Sub
            End If
        ElseIf ProcedureName = "AREA" Then
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("Select City_Code FROM City_Mas WHERE City_Name=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Name", cmbRelation.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                ParentCode = CurrDr("City_Code")
                If Not CurrDr.IsClosed Then CurrDr.Close()
            Else
                If Not CurrDr.IsClosed Then CurrDr.Close()
                MsgBox("No such city found.")
                cmbRelation.Focus()
                Exit Sub
            End If
        ElseIf ProcedureName = "SUBAREA" Then
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("Select Ara_Code FROM Area_Mas WHERE Ara_Name=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Name", cmbRelation.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                ParentCode = CurrDr("Ara_Code")
                If Not CurrDr.IsClosed Then CurrDr.Close()
            Else
                If Not CurrDr.IsClosed Then CurrDr.Close()
                MsgBox("No such area found.")
                cmbRelation.Focus()
                Exit Sub
            End If
        ElseIf ProcedureName = "SALES MAN" Then
            ParentCode = "SM"
        ElseIf ProcedureName = "MR" Then
            ParentCode = "MR"
        End If

        ' The Field1 code decides between update and insert.
        CurrCmd = New OleDbCommand("Select * FROM " & TblName & " WHERE " & Field1 & "=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Code", txtCode.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            If Not CurrDr.IsClosed Then CurrDr.Close()
            ' The five placeholders are filled by position: code, name, parent code, parent name,
            ' then the code again for the WHERE. Because the code box is locked during edit, the
            ' SET writes back the same code.
            CurrCmd = New OleDbCommand("UPDATE " & TblName & " SET " & Field1 & "=?," & Field2 & "=?," & Field3 & "=?," & Field4 & "=? WHERE " & Field1 & "=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Code", txtCode.Text)
            CurrCmd.Parameters.AddWithValue("@Name", txtName.Text)
            CurrCmd.Parameters.AddWithValue("@Parent", ParentCode & "")
            CurrCmd.Parameters.AddWithValue("@ParentName", cmbRelation.Text)
            CurrCmd.Parameters.AddWithValue("@Key", txtCode.Text)
            CurrCmd.ExecuteNonQuery()
            MessageBox.Show("Record Updated.")
        Else
            If Not CurrDr.IsClosed Then CurrDr.Close()
            ' KeyField is not supplied here; only the four columns chosen in Load are written.
            CurrCmd = New OleDbCommand("INSERT INTO " & TblName & " (" & Field1 & "," & Field2 & "," & Field3 & "," & Field4 & ") VALUES (?,?,?,?)", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Code", txtCode.Text)
            CurrCmd.Parameters.AddWithValue("@Name", txtName.Text)
            CurrCmd.Parameters.AddWithValue("@Parent", ParentCode & "")
            CurrCmd.Parameters.AddWithValue("@ParentName", cmbRelation.Text)
            CurrCmd.ExecuteNonQuery()
            MessageBox.Show("Record Saved.")
        End If
        ' Clearing the boxes and reloading puts the saved row at its sorted place in the list.
        txtCode.Clear()
        txtName.Clear()
        FillDataInGrid()
        cmdAdd.Focus()
    End Sub


    ''' <summary>
    ''' Deletes the row whose Field1 equals the code box, after a Yes/No prompt. Once a code is
    ''' present, the grid is reloaded on every path, even when the prompt is declined.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If txtCode.Text = "" Then
            MsgBox("Please select the record to delete!")
            Exit Sub
        End If
        ' With an empty grid nothing is deleted and two messages are shown one after the other.
        If Grid.RowCount = 0 Then
            MsgBox("No More Records! Deletion is not Possible")
            MessageBox.Show("Recrod Not Deleted")
        Else
            If MessageBox.Show("Do U Want to Delete the Record", "Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                CurrCmd = New OleDbCommand("Delete FROM " & TblName & " WHERE " & Field1 & "=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Code", txtCode.Text)
                CurrCmd.ExecuteNonQuery()
                MessageBox.Show("Record Delete")
                txtCode.Clear()
                txtName.Clear()
            End If
        End If
        FillDataInGrid()
    End Sub

    ''' <summary>
    ''' Only clears the input boxes; the grid, Flag and ParentCode keep their values.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        txtCode.Clear()
        txtName.Clear()
        cmbRelation.Text = ""
        cmdAdd.Focus()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
End Class
