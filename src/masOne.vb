' Maintains one code-and-name lookup table, chosen at load from ProcedureName: METAL and SERVICE
' both use Category_Mas and are told apart by the value written to Cat_Layer, while ITEM_CATEGPRY
' uses Division_Mas. Load sets the table and column names, fills the grid and then calls
' ClearFields, which proposes the next free code through GetNewCode. Moving through the grid
' copies the current row into the text boxes, and typing a name moves the grid to the first row
' whose name starts with it. Save inserts or updates depending on whether the code already exists,
' then reloads the grid. All database work goes through the shared CurrConn, CurrCmd and CurrDr,
' so each method closes an open reader before running another command on the same connection.
Imports System.Data.OleDb
Public Class masOne
    Dim TblName As String
    Dim FieldCode As String
    Dim FieldName As String
    Dim KeyField As String
    Dim ds As New DataSet
    Private WithEvents bnd As BindingSource
    ''' <summary>
    ''' Set to 1 after a new code is proposed and to 2 when Edit is clicked.
    ''' </summary>
    Dim Flag As Integer
    Dim tempCode As String
    Dim RName As String
    ''' <summary>
    ''' SplFld names the column and SplFldValue the value written to it on every insert and update;
    ''' this keeps METAL and SERVICE rows apart inside the same Category_Mas table.
    ''' </summary>
    Dim SplFld As String
    Dim SplFldValue As String
    Dim CurrentRows As Integer

    'Purpose   : Load Event
    Private Sub masOneLiner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' On a suitable screen the form is maximized and Panel1 is centred; otherwise the form
        ' scrolls and sizes itself to its contents.
        If ScreenResOK Then
            Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        RName = ReportName
        If ProcedureName = "METAL" Then
            TblName = "Category_Mas" : FieldCode = "Cat_Code" : FieldName = "Cat_Name"
            SplFld = "Cat_Layer" : KeyField = "Cat_Id"
            Me.Text = "METAL MASTER"
            lblCode.Text = "Code" : lblName.Text = "Name"
            SplFldValue = "METAL"

        ElseIf ProcedureName = "ITEM_CATEGPRY" Then
            TblName = "Division_Mas" : FieldCode = "Div_Code" : FieldName = "Div_Name"
            SplFld = "Cat_Layer" : KeyField = "Div_Id"
            Me.Text = "CATEGORY MASTER"
            lblCode.Text = "Code" : lblName.Text = "Name"
            SplFldValue = "ITEMCAT"
        ElseIf ProcedureName = "SERVICE" Then
            TblName = "Category_Mas" : FieldCode = "Cat_Code" : FieldName = "Cat_Name"
            SplFld = "Cat_Layer" : KeyField = "Cat_Id"
            Me.Text = "SERVICES MASTER"
            lblCode.Text = "Code" : lblName.Text = "Name"
            SplFldValue = "SERVICE"
        End If
        HeaderText.Text = Me.Text
        ' The grid must be filled before ClearFields, because GetNewCode and the name search both
        ' work against the loaded table and grid.
        Call FillDataInGrid()
        Call ClearFields()
    End Sub

    'Purpose   : To center the form
    Sub Center_Form()
        Dim wid As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' hit is 90% of the working-area height, so for a 1920 by 1000 area and an 800 by 600
        ' panel, Left is (1920-800)/2 = 560 and Top is (900-600)/2 = 150.
        Dim hit As Integer = Screen.PrimaryScreen.WorkingArea.Size.Height - Screen.PrimaryScreen.WorkingArea.Size.Height * 0.1
        Me.WindowState = FormWindowState.Maximized
        Panel1.Left = (wid - Panel1.Width) / 2
        Panel1.Top = (hit - Panel1.Height) / 2
    End Sub

    'Purpose   : To generate new code
    Private Sub GetNewCode()
        Dim Flag As Boolean
        Dim NewCode As Integer
        txtName.ReadOnly = False

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' The maximum is taken over KeyField, the id column, not over the code column; it only
        ' gives a starting guess for the next code.
        CurrCmd = New OleDbCommand("SELECT Max(" + KeyField + ") as id from " + TblName + "" + "", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            While CurrDr.Read
                ' MAX returns NULL on an empty table, which is mapped to 0, so the first code
                ' proposed is "1".
                NewCode = IIf(Not IsDBNull(CurrDr("id")), CurrDr("id"), 0)
                txtCode.Text = (NewCode + 1).ToString()
            End While
            CurrDr.Close()
        End If
        Flag = True
        ' Probes the code column until a value is found that no row uses; for example, if the
        ' largest id is 7 and codes 8 and 9 are taken, the loop stops at 10.
        While Flag = True
            CurrCmd = New OleDbCommand("SELECT * from " + TblName + " WHERE " + FieldCode + "=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", txtCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                txtCode.Text = Val(txtCode.Text) + 1
            Else : Flag = False
            End If
            CurrDr.Close()
            If Flag = False Then Exit While
        End While
        txtName.Clear()
        txtName.Focus()
        Me.Flag = 1
    End Sub

    'Purpose   : To load the data on datagrid
    Private Sub FillDataInGrid()
        strSQL = ""
        If Not CurrDr.IsClosed Then CurrDr.Close()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        ' Exactly three columns are selected in the order id, code, name, and the grid column
        ' indexes 0, 1 and 2 used here, in GridToText and in the name search depend on that order.
        strSQL = "Select " + KeyField + ", " + FieldCode + ", " + FieldName + " FROM " + TblName + " ORDER BY " + FieldName + " "
        Dim da As OleDbDataAdapter = New OleDbDataAdapter(strSQL, CurrConn)
        Dim ds1 As New DataSet
        Dim cbr As OleDbCommandBuilder = New OleDbCommandBuilder(da)
        ds1.Clear()
        ' FillSchema loads the key and column definitions before Fill, so the DataSet matches the
        ' source table's structure.
        da.FillSchema(ds1, SchemaType.Source, TblName)
        da.Fill(ds1, TblName)
        ' A new BindingSource is made on every reload, so any earlier position is lost and the
        ' grid starts again at its first row.
        bnd = New BindingSource
        bnd.DataMember = TblName
        bnd.DataSource = ds1
        Grid.DataSource = bnd
        Grid.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Grid.GridColor = Color.SkyBlue
        Grid.AllowUserToResizeRows = True
        Grid.DefaultCellStyle.SelectionForeColor = Color.White
        ' Null cells display as "NA".
        Grid.DefaultCellStyle.NullValue = "NA"
        Grid.Columns(0).HeaderText = "Id"
        Grid.Columns(1).HeaderText = "Code"
        Grid.Columns(2).HeaderText = "Name"
        Grid.Columns(0).Width = 80
        Grid.Columns(1).Width = 80
        Grid.Columns(2).Width = 250
        Grid.ReadOnly = True
    End Sub

    'Purpose   : To retrieve the records from datagrid to textbox
    Private Sub GridToText()
        ' Any error, such as there being no current row when the grid is empty, is ignored and
        ' leaves the text boxes unchanged.
        Try
            With Grid
                Dim i As Integer = Grid.CurrentRow.Index
                txtID.Text = .Item(0, i).Value
                txtCode.Text = .Item(1, i).Value
                txtName.Text = .Item(2, i).Value
            End With
        Catch ex As Exception
        End Try

    End Sub

    'Purpose   : Click Event of Grid
    Private Sub Grid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid.Click
        Dim Irow As Integer = Grid.CurrentCellAddress.Y
        Dim Icol As Integer = Grid.CurrentCellAddress.X
        Call GridToText()
    End Sub

    'Purpose   : KeyPress Event of Code Textbox
    Private Sub txtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCode.KeyPress
        If e.KeyChar = Chr(13) Then txtName.Focus()
    End Sub

    'Purpose   : KeyPress Event of Name Textbox
    Private Sub txtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        If e.KeyChar = Chr(13) Then cmdSave.Focus()
    End Sub

    'Purpose   : KeyUp Event of Grid
    Private Sub Grid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyUp
        Call GridToText()
    End Sub

    'Purpose   : KeyDown Event of Grid
    Private Sub Grid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyDown
        Call GridToText()
    End Sub

    'Purpose   : Type in Name to search the item in datagrid
    Private Sub txtName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        Dim Current, ActTextLen As Integer
        Dim myCurrencyManager As CurrencyManager
        Dim s1, s2 As String
        ' Matching ignores case and surrounding spaces; typing " go" selects the first name in
        ' name order that starts with "GO", such as "GOLD".
        s2 = UCase(Trim(txtName.Text))
        Try
            If txtName.Text <> "" Then
                ActTextLen = Len(s2)
                For Current = 0 To Grid.RowCount - 1
                    s1 = UCase(Grid.Item(2, Current).Value)
                    s1 = Microsoft.VisualBasic.Left(s1, ActTextLen)
                    If (s1 = s2) Then
                        ' Setting the CurrencyManager position on the grid's binding source is
                        ' what moves the grid's current row to the match.
                        myCurrencyManager = CType(Me.BindingContext(Grid.DataSource), CurrencyManager)
                        myCurrencyManager.Position = Current
                        Exit Sub
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    'Purpose   : To clear the fields
    Private Sub ClearFields()
        txtCode.Clear()
        txtName.Clear()
        ' GetNewCode puts the next free code into txtCode, so after clearing, the code box is not
        ' left empty.
        Call GetNewCode()
        txtCode.Focus()
    End Sub

    'Purpose   : Click Event of New Button
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Call ClearFields()
        txtName.Focus()
    End Sub

    'Purpose   : Click Event of Save Button
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' The empty-code check stops the save, but a name is not required.
        If txtCode.Text = "" Then : MsgBox("Nothing to Save!") : Exit Sub : End If
        Try
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            ' Whether the code already exists decides between UPDATE and INSERT, so a record is
            ' always identified by its code and never by its id.
            CurrCmd = New OleDbCommand("Select " + FieldCode + " FROM " + TblName + " WHERE " + FieldCode + "=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", txtCode.Text)
            If Not CurrDr.IsClosed Then CurrDr.Close()
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                If Not CurrDr.IsClosed Then CurrDr.Close()
                ' The placeholders are positional, so the four AddWithValue calls below must stay
                ' in the same order as the ? marks: code, name, special field, then the code for
                ' the WHERE clause.
                CurrCmd = New OleDbCommand("UPDATE " + TblName + " SET " + FieldCode + "=?," + FieldName + "=?," + _
                SplFld + "=? WHERE " + FieldCode + "=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", txtCode.Text)
                CurrCmd.Parameters.AddWithValue("?", txtName.Text)
                CurrCmd.Parameters.AddWithValue("?", SplFldValue)
                CurrCmd.Parameters.AddWithValue("?", txtCode.Text)
                CurrCmd.ExecuteNonQuery()
                MessageBox.Show("Record Updated..")
                txtCode.Clear()
                txtName.Clear()
            Else
                If Not CurrDr.IsClosed Then CurrDr.Close()
                ' KeyField is not written, so the id value is left to the database.
                CurrCmd = New OleDbCommand("INSERT INTO " + TblName + " (" + FieldCode + "," + FieldName + "," + SplFld + ") VALUES (?,?,?)", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", txtCode.Text)
                CurrCmd.Parameters.AddWithValue("?", txtName.Text)
                CurrCmd.Parameters.AddWithValue("?", SplFldValue)
                CurrCmd.ExecuteNonQuery()
                MessageBox.Show("Record Saved..")
                txtCode.Clear()
                txtName.Clear()
            End If
        Catch ex As Exception
            MsgBox(ex.Message())
        End Try
        ' These steps run whether the save succeeded or failed: the grid is reloaded, a fresh code
        ' is proposed, and the grid is loaded again after that.
        Call FillDataInGrid()
        txtCode.Focus()
        ClearFields()
        Call FillDataInGrid()
    End Sub

    'Purpose   : Click Event of Edit Button
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' No separate edit mode is needed for saving, because Save updates whenever the code in
        ' txtCode already exists.
        Flag = 2
        txtName.Focus()
    End Sub

    'Purpose   : Click Event of Delete Button
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If txtCode.Text = "" Then : MsgBox("Please select the record to delete!") : Exit Sub : End If
        ' An empty grid stops the deletion before the confirmation prompt.
        If Grid.RowCount = 0 Then
            MsgBox("No More Records! Deletion is not Possible")
            MessageBox.Show("Recrod Not Deleted")
        Else
            Dim k As Integer
            k = MessageBox.Show("Do U Want to Delete the Record", "Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If k = Windows.Forms.DialogResult.Yes Then
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                If Not CurrDr.IsClosed Then CurrDr.Close()
                ' The delete matches on the code column, so every row in the table with that code
                ' is removed.
                CurrCmd = New OleDbCommand("Delete FROM " + TblName + " WHERE " + FieldCode + "=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", txtCode.Text)
                CurrCmd.ExecuteNonQuery()
                MessageBox.Show("Record Delete")
                txtCode.Clear()
                txtName.Clear()
            End If
        End If
        ' The grid is reloaded on every path, including when the deletion is declined.
        Call FillDataInGrid()
    End Sub

    'Purpose   : Click Even of Exit Button
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' The shared connection is opened if it is closed and stays open when this form closes.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Me.Close()
    End Sub

End Class
