' Shows a pick list from one of four master tables, chosen by the shared ProcedureName value,
' narrows it by a name prefix as the user types, and returns the chosen row through the shared
' ccCode and ccName values. Load sets the base query in the shared strSQL and the table name in
' TblName, then Search fills the form's DataSet and rebinds the grid. Each keystroke in the search
' box clears that table and searches again, so the grid shows only the latest result. Enter or a
' double click closes the form with a choice, while Esc and the exit button close it without one.
Imports System.Data.OleDb
Public Class SelectHelp
    Dim ds As New DataSet
    Dim da As New OleDbDataAdapter
    Dim cb As OleDbCommandBuilder
    Dim CurrentRows As Integer
    Dim Party As String
    ''' <summary>
    ''' Row index shared by Grid_KeyDown, which stores it, and Grid_KeyPress, which reads it for the
    ''' same Enter key.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Name of the DataSet table that Search fills. Load sets it before the first search, and the
    ''' text-change handler relies on that table already existing.
    ''' </summary>
    Dim TblName As String
    Dim FieldCode As String
    Dim FieldName As String
    Dim KeyField As String

    Private Sub frmSelectObject_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = 600
        Me.Top = 150
        Party = ""

        ' Each branch sets the unfiltered query in the shared strSQL and names the DataSet table
        ' that will hold its rows.
        If ProcedureName = "CUSTOMER" Then
            FilterCode = ""
            strSQL = "SELECT ID,Cust_Name,Cust_Address,Cust_City,Cust_Phone FROM Cust_Mas ORDER BY Cust_Name"
            TblName = "Cust_Mas"
        ElseIf ProcedureName = "ITEM" Then
            FilterCode = ""
            strSQL = "SELECT ID,Itm_Name,Pack_Unit FROM Item_Mas ORDER BY Itm_Name"
            TblName = "Item_Mas"
        ElseIf ProcedureName = "ACHELP" Then
            FilterCode = ""
            strSQL = "SELECT AccountNo,Pr_Name,AccountDate,City_Name,City_Pin,Pr_Phone FROM BankAccountMas_Detail ORDER BY Pr_Name"
            TblName = "BankAccountMas_Detail"
        ElseIf ProcedureName = "GROUP" Then
            FilterCode = ""
            strSQL = "SELECT GRP_CODE,GRP_Name FROM GROUP_Mas ORDER BY GRP_Name"
            TblName = "GROUP_Mas"
        End If
        txtSearch.Clear()
        ' Party is empty here, so the first search runs the unfiltered query and lists every
        ' record.
        Search(Party)
        ' Widths are set after Search because the grid has columns only once it is bound. The
        ' empty Catch ignores a grid with fewer than two columns.
        GridWidth()
        txtSearch.Focus()
    End Sub

    Private Sub GridWidth()
        Try
            Grid.Columns(0).Width = 100
            Grid.Columns(1).Width = 250
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' Fill adds rows to an existing table, so without this clear the earlier matches would
        ' stay alongside the new ones.
        ds.Tables(TblName).Clear()
        Search(txtSearch.Text)
    End Sub
    Private Sub Search(ByVal SearchString As String)
        Dim key As String
        Dim strSQL As String
        Dim da As OleDbDataAdapter
        Try
            ' Appended to the typed text so Like does a prefix match. For example, "ri" becomes
            ' "ri%", which matches "Rice" and "Ribbon" but not "Brick".
            key = "%"
            CurrentRows = 0
            ' The shared connection is opened on demand and left open for later searches.
            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If
            If SearchString = "" Then
                ' The local strSQL hides the module's one, so the qualified name is needed to
                ' reach the unfiltered query that Load stored.
                strSQL = MainModule.strSQL
            ElseIf SearchString <> "" Then
                If ProcedureName = "ITEM" Then
                    strSQL = "SELECT ID,Itm_Name,Pack_Unit FROM Item_Mas " _
                    & "WHERE Itm_Name Like ? " _
                    & "ORDER BY Itm_Name"
                ElseIf ProcedureName = "CUSTOMER" Then
                    strSQL = "SELECT ID,Cust_Name,Cust_Address,Cust_City,Cust_Phone FROM Cust_Mas " _
                    & "WHERE Cust_Name Like ? " _
                    & "ORDER BY Cust_Name"
                ElseIf ProcedureName = "ACHELP" Then
                    strSQL = "SELECT AccountNo,Pr_Name,AccountDate,City_Name,City_Pin,Pr_Phone FROM BankAccountMas_Detail " _
                        & "WHERE Pr_Name Like ? " _
                        & "ORDER BY Pr_Name"
                ElseIf ProcedureName = "GROUP" Then
                    strSQL = "SELECT GRP_CODE, GRP_NAME FROM GROUP_MAS " _
                        & "WHERE GRP_Name Like ? " _
                        & "ORDER BY GRP_Name"
                End If
            End If
            da = New OleDbDataAdapter(strSQL, CurrConn)
            CurrCmd = New OleDbCommand(strSQL, CurrConn)
            If SearchString <> "" Then
                ' OLE DB binds ? placeholders by position, so the name "@Search" has no effect.
                ' The adapter and the command each get the same single value.
                da.SelectCommand.Parameters.AddWithValue("@Search", SearchString & key)
                CurrCmd.Parameters.AddWithValue("@Search", SearchString & key)
            End If
            CurrDr = CurrCmd.ExecuteReader
            CurrDr.Close()
            ' The first call creates the table under TblName, and later calls refill the table
            ' that the text-change handler cleared.
            da.Fill(ds, TblName)
            ' A new view each time: Mono's grid does not follow the bound table being cleared and
            ' filled again, and would show no rows and no current row.
            Grid.DataSource = New DataView(ds.Tables(TblName))
            Grid.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            Grid.GridColor = Color.SkyBlue
            Grid.AllowUserToResizeRows = True
            ' Only the account list gets its own headers and six column widths. The other lists
            ' keep the two widths that GridWidth sets at load.
            If ProcedureName = "ACHELP" Then
                Grid.Columns(0).HeaderText = "AccountNo"
                Grid.Columns(1).HeaderText = "Account Holedr"
                Grid.Columns(2).HeaderText = "Date"
                Grid.Columns(3).HeaderText = "City"
                Grid.Columns(4).HeaderText = "Pin"
                Grid.Columns(5).HeaderText = "Phone"
                Grid.Columns(0).Width = 80
                Grid.Columns(1).Width = 180
                Grid.Columns(2).Width = 80
                Grid.Columns(3).Width = 80
                Grid.Columns(4).Width = 80
                Grid.Columns(5).Width = 80
                Grid.ReadOnly = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        PrCode = ""
        PrName = ""
        FilterCode = ""
        Me.Close()
    End Sub
    ''' <summary>
    ''' Down arrow moves the user from the search box into the grid and one row down, so the list
    ''' can be browsed from the keyboard.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Down Then
            Grid.Focus()
        End If
        If e.KeyCode = Keys.Down Then
            Grid.Focus()
            MoveRow(1)
        End If
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Chr(13) is Enter, which takes the grid's current row. Chr(27) below is Esc, which
            ' closes the form with ccCode empty.
            If e.KeyChar = Chr(13) Then
                If ds.Tables(0).Rows.Count > 0 Then
                    i = Me.Grid.CurrentRow.Index
                    ' Both ccCode and ccName are set from the current row.
                    ccCode = Me.Grid(0, i).Value
                    ccName = Me.Grid(1, i).Value
                    FilterCode = ""
                    Me.Close()
                Else
                    MessageBox.Show("Select someting.")
                    Exit Sub
                End If
            End If
            If e.KeyChar = Chr(27) Then
                ccCode = ""
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message & " Select Help")
        End Try
    End Sub

    Private Sub Grid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid.DoubleClick
        Try
            If ds.Tables(0).Rows.Count > 0 Then
                i = Me.Grid.CurrentRow.Index
                ' A double click picks the current row in the same way as Enter in the search box.
                ccCode = Me.Grid(0, i).Value
                ccName = Me.Grid(1, i).Value
                FilterCode = ""
                Me.Close()
            Else
                MessageBox.Show("Select First.")
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message & " frmSelectParty")
        End Try
    End Sub
    Private Sub Grid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyDown
        ' Enter picks the current row. It is taken here, before the grid acts on the key: Mono's
        ' grid still moves to the next row although the key is marked handled.
        If e.KeyCode = Keys.Enter Then
            ' -1 stands for "no current row" when the grid has none at the moment Enter is
            ' pressed.
            i = -1
            If Me.Grid.CurrentRow IsNot Nothing Then i = Me.Grid.CurrentRow.Index
            e.Handled = True
        End If
    End Sub
    Private Sub Grid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Grid.KeyPress
        If e.KeyChar = Chr(13) Then
            Try
                If ds.Tables(0).Rows.Count > 0 Then
                    ' Uses the index stored by Grid_KeyDown for this same Enter key, so the choice
                    ' is the row that was current when Enter was pressed.
                    ccCode = Me.Grid(0, i).Value
                    ccName = Me.Grid(1, i).Value
                    FilterCode = ""
                    Me.Close()
                Else
                    MessageBox.Show("Select First.")
                    Exit Sub
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message & " frmSelectParty")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Moves the current cell i rows down within its column. This parameter hides the form-level
    ''' field i.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        Try
            If Grid.SelectedCells.Count > 0 Then
                Dim intColumn As Integer
                Dim intRecno As Integer

                'Identify Current Cell
                intRecno = Grid.CurrentCell.RowIndex   'RecordNumber
                intColumn = Grid.CurrentCell.ColumnIndex 'ColumnNumber

                Dim intROW As DataGridViewRow = Grid.CurrentRow
                ' For example, a current cell at row 3, column 1 with i = 1 moves to row 4, column
                ' 1. From the last row the index is out of range, the empty Catch swallows the
                ' error, and the cell does not move.
                Grid.CurrentCell = Grid(intColumn, intRecno + i)
            End If
        Catch ex As Exception

        End Try

    End Sub

End Class
