' Maintains item master records in a Windows form that also works as a pick list, handing a chosen
' item back through ICode, IName and IPack. Load fills the metal and division combos and loads
' Item_Detail into the grid through a fresh BindingSource. GridToText copies the row held in iRow
' (kept by Grid_CellEnter) into the text boxes and loads the stored picture. Flag carries the mode
' across handlers: Add and AutoCode set 1, Edit sets 2, a finished save sets 3, and cmdSave_Click
' branches on it to INSERT or UPDATE Item_Mas, then writes the picture and reloads the grid. All
' database work shares CurrConn, CurrCmd and CurrDr, so a reader left open must be closed before
' the next command, which is why many steps test CurrDr.IsClosed first.
Imports System.IO
Public Class masItem
    Dim TblName, FieldName, KeyField As String
    ''' <summary>
    ''' Form-level DataSet; FillDataInGrid declares its own local ds, so the grid is bound to that
    ''' local set and not to this one.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Rebuilt on every FillDataInGrid call, so the record position and selection go back to the
    ''' first row after each reload.
    ''' </summary>
    Private WithEvents bnd As BindingSource
    ''' <summary>
    ''' Mode switch read by cmdSave_Click and txtName_TextChanged: 5 after Load (browsing), 1
    ''' adding, 2 editing, 3 just saved, which makes a second press of Save only show a message.
    ''' </summary>
    Dim Flag As Integer
    Dim tempCode As String
    Dim CurrentRows As Integer
    Dim k, FilterClause As String
    ''' <summary>
    ''' Row and column of the cell last entered, set in Grid_CellEnter; GridToText reads iRow rather
    ''' than the binding position.
    ''' </summary>
    Dim iRow, iCol As Integer
    Private openFile As OpenFileDialog
    Private saveJPEGFile As New SaveFileDialog
    Private inFileName, outFileName As String
    Dim photo As String
    Dim str As String
    'Variables to Store the Card Pattern
    Dim ManCode, DivCode, GenCode, SubDCode, CatCode, BarCode, BReq, EReq As String
    Dim xMultiRate As String
    Dim mItemName As String
    ''' <summary>
    ''' Grid column index used for prefix matching; in the grid query column 1 is ITM_NAME, so
    ''' searches compare against item names.
    ''' </summary>
    Dim SearchColumn As Integer
    Dim SearchType As String
    ''' <summary>
    ''' Normalised name stored as Itm_SearchName, built in cmdSave_Click.
    ''' </summary>
    Dim SearchName As String

    Private Sub masItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnGeneral.Checked = True
        Flag = 5
        SearchColumn = 1 'By Default for Bar-Code Search
        ' Without a value from the caller, "Z" is used, which turns the clause below into "every
        ' Itm_RF except Z".
        If ItemRawFinish = Nothing Then
            ItemRawFinish = "Z"
        End If
        If ItemRawFinish = "Z" Then
            FilterClause = " Itm_RF <>'Z' "
        Else
            FilterClause = " Itm_RF = '" & ItemRawFinish & "' "
        End If
        cmbMetal.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cmbMetal.AutoCompleteSource = AutoCompleteSource.CustomSource
        FillMetal()
        cmbItemDiv.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cmbItemDiv.AutoCompleteSource = AutoCompleteSource.CustomSource
        FillItemCat()
        cmdSave.Enabled = False
        SearchType = ""
        txtCode.Clear()
        txtName.Clear()
        ' GridToText reads code, name, unit and GST by position (0 to 3) and the rest by column
        ' name, as Mono makes no grid column for the picture. The same query is repeated after
        ' delete, after save and in the search, and all copies must keep this order.
        strSQL = "Select Itm_Code,ITM_NAME,Itm_Pack,Itm_IGST,Itm_Pic,Itm_PicPath,Itm_Mrp,AutoCode,Cat_Code,Metal_Name,Div_Code,Div_Name,Itm_HSNCode FROM Item_Detail ORDER BY Itm_Name"
        FillDataInGrid()
        GridToText()
        ' In IHELP mode the form is a lookup: it sits at the bottom-right corner of MainForm, 10
        ' pixels in from each edge, and jumps to the first grid row whose name starts with the
        ' IName passed in.
        If ProcedureName = "IHELP" Then
            Me.Location = New Point(MainForm.Width - Me.Width - 10, MainForm.Height - Me.Height - 10)
            TabControl1.Focus()
            mItemName = IName
            GetFirstItem()
            txtSearch.Focus()
        Else
            If ScreenResOK Then
                Center_Form()
            Else
                Me.AutoScroll = True
                Me.AutoSize = True
                Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
            End If
            txtSearch.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Maximises the form and centres Panel1 in the working area, with the height reduced by 15
    ''' percent. Example: a 1366 x 728 area gives a height of 728 - 109.2 = 618.8, rounded to 619; a
    ''' 900 x 500 panel then gets Left (1366 - 900) / 2 = 233 and Top (619 - 500) / 2 = 59.5, which
    ''' CInt rounds to the even value 60.
    ''' </summary>
    Public Sub Center_Form()
        Dim ScreenWidth As Integer = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Width
        Dim ScreenHeight As Integer = CInt(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Height - System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)
        Me.WindowState = FormWindowState.Maximized
        Panel1.Left = CInt((ScreenWidth - Panel1.Width) / 2)
        Panel1.Top = CInt((ScreenHeight - Panel1.Height) / 2)
    End Sub
    ''' <summary>
    ''' Lists Category_Mas names as the metal choices. cmdSave_Click later looks up Cat_Code by
    ''' exactly this text, so a typed name that is not in the table blocks the save. The item list
    ''' keeps the raw value, while the autocomplete list gets it right-trimmed.
    ''' </summary>
    Private Sub FillMetal()
        cmbMetal.Items.Clear()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT Cat_Name From Category_Mas Order By Cat_Name", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            cmbMetal.Items.Add(CurrDr("Cat_Name").ToString)
            cmbMetal.AutoCompleteCustomSource.Add(RTrim(CurrDr("Cat_Name").ToString))
        End While
        CurrDr.Close()
        CurrConn.Close()
    End Sub

    ''' <summary>
    ''' Lists Division_Mas names for the division combo; cmdSave_Click turns the chosen name back
    ''' into Div_Code.
    ''' </summary>
    Private Sub FillItemCat()
        cmbItemDiv.Items.Clear()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT Div_Name From Division_Mas Order By Div_Name", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            cmbItemDiv.Items.Add(CurrDr("Div_Name").ToString)
            cmbItemDiv.AutoCompleteCustomSource.Add(RTrim(CurrDr("Div_Name").ToString))
        End While
        CurrDr.Close()
        CurrConn.Close()
    End Sub

    ''' <summary>
    ''' Runs whatever query is in the shared strSQL, so callers must set strSQL first. It rebinds
    ''' the grid and hides column 0 (the code), which GridToText still reads by position. With an
    ''' empty result, Rows(0) throws and the error goes to the caller.
    ''' </summary>
    Private Sub FillDataInGrid()
        ' The shared reader may still be open from an earlier handler, and OleDb allows only one
        ' open reader on a connection.
        If CurrDr.IsClosed = False Then CurrDr.Close()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Dim da As OleDb.OleDbDataAdapter
        Dim ds As DataSet
        Dim cb As OleDb.OleDbCommandBuilder
        da = New OleDb.OleDbDataAdapter(strSQL, CurrConn)
        ds = New DataSet
        cb = New OleDb.OleDbCommandBuilder(da)

        ds.Clear()
        da.Fill(ds, "Item_Detail")
        bnd = New BindingSource
        bnd.DataMember = "Item_Detail"
        bnd.DataSource = ds
        Grid.DataSource = bnd
        Grid.Columns(0).HeaderText = "Code"
        Grid.Columns(1).HeaderText = "Name"
        Grid.Columns(2).HeaderText = "Unit"
        Grid.Columns(0).Width = 70
        Grid.Columns(1).Width = 200
        Grid.Columns(2).Width = 70
        Grid.ReadOnly = True
        txtCode.ReadOnly = True
        Grid.Columns(0).Visible = False
        Grid.Rows(0).Cells(1).Selected = True
    End Sub

    ''' <summary>
    ''' Fills the edit fields from grid row iRow, using empty text for DBNull and "000000" for a
    ''' missing AutoCode. It then fetches Itm_Pic for that code from Item_Mas. The outer Try
    ''' swallows every error, for example an empty grid, and then leaves the fields as they were.
    ''' </summary>
    Private Sub GridToText()
        Try
            Dim i As Integer = iRow
            txtCode.Text = CStr(IIf(Not IsDBNull(Grid.Item(0, i).Value), Grid.Item(0, i).Value, ""))
            txtName.Text = CStr(IIf(Not IsDBNull(Grid.Item(1, i).Value), Grid.Item(1, i).Value, ""))
            txtSalePack.Text = CStr(IIf(Not IsDBNull(Grid.Item(2, i).Value), Grid.Item(2, i).Value, ""))
            txtTax.Text = CStr(IIf(Not IsDBNull(Grid.Item(3, i).Value), Grid.Item(3, i).Value, ""))
            txtItemId.Text = CStr(IIf(Not IsDBNull(Grid.Rows(i).Cells("Itm_PicPath").Value), Grid.Rows(i).Cells("Itm_PicPath").Value, ""))
            txtMrp.Text = CStr(IIf(Not IsDBNull(Grid.Rows(i).Cells("Itm_Mrp").Value), Grid.Rows(i).Cells("Itm_Mrp").Value, ""))
            txtAutoCode.Text = CStr(IIf(Not IsDBNull(Grid.Rows(i).Cells("AutoCode").Value), Grid.Rows(i).Cells("AutoCode").Value, "000000"))
            txtCatCode.Text = CStr(IIf(Not IsDBNull(Grid.Rows(i).Cells("Cat_Code").Value), Grid.Rows(i).Cells("Cat_Code").Value, ""))
            cmbMetal.Text = CStr(IIf(Not IsDBNull(Grid.Rows(i).Cells("Metal_Name").Value), Grid.Rows(i).Cells("Metal_Name").Value, ""))
            txtDivCode.Text = CStr(IIf(Not IsDBNull(Grid.Rows(i).Cells("Div_Code").Value), Grid.Rows(i).Cells("Div_Code").Value, ""))
            cmbItemDiv.Text = CStr(IIf(Not IsDBNull(Grid.Rows(i).Cells("Div_Name").Value), Grid.Rows(i).Cells("Div_Name").Value, ""))
            txtHSNCode.Text = CStr(IIf(Not IsDBNull(Grid.Rows(i).Cells("Itm_HSNCode").Value), Grid.Rows(i).Cells("Itm_HSNCode").Value, ""))
            ' A null Itm_Pic fails the Byte() cast here. The catch closes the reader and
            ' connection, and picItem keeps whatever image it already showed, as it also does when
            ' the code has no row.
            Try
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                CurrCmd = New OleDb.OleDbCommand("SELECT Itm_Pic From Item_Mas WHERE Itm_Code=? ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Code", txtCode.Text)
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    Dim c() As Byte = CType(CurrDr("Itm_Pic"), Byte())
                    Dim m As MemoryStream = New MemoryStream(c)
                    picItem.Image = System.Drawing.Image.FromStream(m)
                    picItem.SizeMode = PictureBoxSizeMode.StretchImage
                End If
                CurrDr.Close()
                CurrConn.Close()
            Catch ex As Exception
                If CurrDr.IsClosed = False Then CurrDr.Close()
                CurrConn.Close()
            End Try
            ' Showing a record ends any add or edit in progress, so Save has to be re-enabled by
            ' Add or Edit.
            cmdSave.Enabled = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clears only code, name, pack, tax and picture path; MRP, bar code, HSN, metal, division and
    ''' AutoCode keep the previous item's values until overwritten.
    ''' </summary>
    Private Sub ClearFields()
        txtCode.Clear()
        txtName.Clear()
        txtSalePack.Clear()
        txtTax.Clear()
        txtItemId.Clear()
        picItem.Image = My.Resources.noImage
    End Sub
    ''' <summary>
    ''' Starts a new item. AutoCode fills a free code, and the picture is reset so the save never
    ''' encodes the previous item's image by accident.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ClearFields()
        AutoCode()
        cmdSave.Enabled = True
        picItem.Image = My.Resources.noImage
        Flag = 1
    End Sub
    ''' <summary>
    ''' Proposes a new code as Max(AutoCode) + 1, then steps it upward while that value already
    ''' exists as an Itm_Code. Example: Max 41 gives 42; if Itm_Code '42' is taken the loop tries
    ''' 43, and so on. An empty table gives a null Max, which is read as 0, so the first proposal is
    ''' 1. Both txtCode and txtAutoCode get the result.
    ''' </summary>
    Private Sub AutoCode()
        Dim i As Integer
        Dim KeepLooking As Boolean
        txtName.ReadOnly = False
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT Max(AutoCode) as id from Item_Mas", CurrConn)
        If CurrDr.IsClosed = False Then CurrDr.Close()
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            Do While CurrDr.Read
                i = CInt(IIf(Not IsDBNull(CurrDr.Item("id")), CurrDr.Item("id"), 0))
                txtCode.Text = CStr(i + 1)
                txtAutoCode.Text = CStr(i + 1)
            Loop
        End If
        CurrDr.Close()
        KeepLooking = True
        While KeepLooking
            CurrCmd = New OleDb.OleDbCommand("SELECT * from Item_Mas WHERE Itm_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Code", txtCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = False Then
                KeepLooking = False
            Else
                txtCode.Text = CStr(Val(txtCode.Text) + 1)
                txtAutoCode.Text = txtCode.Text
            End If
            CurrDr.Close()
            If KeepLooking = False Then Exit While
        End While
        txtCode.ReadOnly = False
        txtName.ReadOnly = False
        txtCode.Focus()
        Flag = 1
    End Sub

    ''' <summary>
    ''' Enter in the code box checks Item_Mas for a duplicate before letting the user move on to the
    ''' name.
    ''' </summary>
    Private Sub txtCode_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCode.KeyPress
        If e.KeyChar = Chr(13) Then
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDb.OleDbCommand("Select Itm_Code FROM Item_Mas WHERE Itm_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Code", txtCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                MsgBox("This code already exist. Please take another one!")
                txtCode.Focus()
            Else
                txtName.Focus()
            End If
            CurrDr.Close()
            CurrConn.Close()
        End If
    End Sub

    Private Sub txtName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        If e.KeyChar = Chr(13) Then
            ' An empty code at this point gets an automatic one, and focus returns to the code
            ' box.
            If txtCode.Text = "" Then
                AutoCode()
            Else
                txtSalePack.Focus()
            End If
        End If
    End Sub

    Private Sub txtSalePack_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSalePack.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbMetal.Focus()
            ' Focus ends on the tax box; the metal focus just before it is immediately replaced.
            txtTax.Focus()
        End If
    End Sub

    Private Sub cmbMetal_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMetal.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Enter is handled in both KeyPress and KeyDown so the combo advances whichever event reaches
    ''' it.
    ''' </summary>
    Private Sub cmbMetal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbMetal.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbItemDiv.Focus()
        End If
    End Sub

    Private Sub cmbMetal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbMetal.KeyDown
        If e.KeyData = Keys.Enter Then
            cmbItemDiv.Focus()
        End If
    End Sub

    Private Sub cmbItemDiv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbItemDiv.KeyPress
        If e.KeyChar = Chr(13) Then
            txtTax.Focus()
        End If
    End Sub

    Private Sub cmbItemDiv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbItemDiv.KeyDown
        If e.KeyData = Keys.Enter Then
            txtTax.Focus()
        End If
    End Sub
    Private Sub txtTax_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTax.KeyPress
        If e.KeyChar = Chr(13) Then
            txtMrp.Focus()

        End If
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        openFile = New OpenFileDialog
        openFile.Filter = "All Files|*.*|Bitmap Files (*)|*.bmp;*.gif;*.jpg"
        If openFile.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If
        inFileName = openFile.FileName
        txtItemId.Text = openFile.FileName
        picItem.Image = System.Drawing.Image.FromFile(openFile.FileName)
    End Sub
    ''' <summary>
    ''' Requires a code and a name, doubles apostrophes for inline SQL, upper-cases the name, and
    ''' fills defaults: "-" for an empty pack or picture path, and "0" for an empty or non-numeric
    ''' tax. On a missing field it only shows a message and sets focus, returning nothing to the
    ''' caller.
    ''' </summary>
    Private Sub CheckData()
        If txtCode.Text = "" Then
            MsgBox("Please Enter the Code!")
            txtCode.Focus()
            Exit Sub
        End If
        If txtName.Text = "" Then
            MsgBox("Please Enter the Name!")
            txtName.Focus()
            Exit Sub
        End If
        txtCode.Text = Replace(txtCode.Text, "'", "''")
        txtName.Text = UCase((Replace(txtName.Text, "'", "''")))
        If txtSalePack.Text = "" Then
            txtSalePack.Text = "-"
        Else
            txtSalePack.Text = Replace(txtSalePack.Text, "'", "''")
        End If
        If txtTax.Text = "" Or IsNumeric(txtTax.Text) = False Then
            txtTax.Text = "0"
        End If
        If txtItemId.Text = "" Then
            txtItemId.Text = "-"
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The four navigation handlers move the BindingSource and then refresh the fields; GridToText
    ''' shows the row in iRow, so the display follows only as far as the cell change updates iRow.
    ''' </summary>
    Private Sub cmdTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        bnd.MoveFirst()
        GridToText()
    End Sub

    Private Sub cmdBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        bnd.MoveLast()
        GridToText()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        bnd.MoveNext()
        GridToText()
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        bnd.MovePrevious()
        GridToText()
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ClearFields()
        cmdAdd.Focus()
    End Sub

    ''' <summary>
    ''' Shows the clicked row; the local row and column values are not used by GridToText, which
    ''' reads iRow.
    ''' </summary>
    Private Sub Grid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid.Click
        Dim i, j As Integer
        i = Grid.CurrentCellAddress.Y
        j = Grid.CurrentCellAddress.X
        GridToText()
    End Sub

    ''' <summary>
    ''' Edit mode keeps the code read-only because the UPDATE in cmdSave_Click finds the row by
    ''' txtCode.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Flag = 2
        cmdSave.Enabled = True
        txtCode.ReadOnly = True
        txtName.Focus()
    End Sub

    ''' <summary>
    ''' Looks for rows in Item_Trn first only to choose the stronger warning; both answers delete
    ''' the same way, and the grid is reloaded afterwards whether or not anything was deleted.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("Select Itm_Code FROM Item_Trn WHERE Itm_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Code", txtCode.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            If MessageBox.Show("This code has transactions. Do you still want to delete this code ?", "Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                ' The row is deleted by AutoCode, the hidden key from the grid's AutoCode column,
                ' not by Itm_Code.
                CurrCmd = New OleDb.OleDbCommand("Delete FROM Item_Mas WHERE AutoCode=" & Val(txtAutoCode.Text) & " ", CurrConn)
                CurrCmd.ExecuteNonQuery()
                MessageBox.Show("Record Delete!")
            End If
        Else
            If MessageBox.Show("Do U Want to Delete the Record", "Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                CurrCmd = New OleDb.OleDbCommand("Delete FROM Item_Mas WHERE AutoCode=" & Val(txtAutoCode.Text) & " ", CurrConn)
                CurrCmd.ExecuteNonQuery()
                MessageBox.Show("Record Delete!")
            End If
        End If
        strSQL = "Select Itm_Code,ITM_NAME,Itm_Pack,Itm_IGST,Itm_Pic,Itm_PicPath,Itm_Mrp,AutoCode,Cat_Code,Metal_Name,Div_Code,Div_Name,Itm_HSNCode FROM Item_Detail ORDER BY Itm_Name"
        FillDataInGrid()
        ClearFields()
    End Sub

    ''' <summary>
    ''' Validates the metal, resolves category and division codes, builds the search name and JPEG
    ''' bytes, then inserts (Flag 1) or updates (Flag 2). It stores the picture by Itm_Code and
    ''' reloads the grid. Any database error inside the Try is shown as a message and leaves Flag
    ''' unchanged, so Save can be tried again.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim str, CardPattern As String
        Dim mImage As Image
        Dim ItemPic As Byte()
        If Flag = 3 Then
            MsgBox("This record is already saved.")
            Exit Sub
        End If
        ' Reset so that a division name with no match saves as "-" instead of the code shown for
        ' the previous row.
        txtDivCode.Text = "-"
        txtCatCode.Text = "-"
        If cmbMetal.Text = "" Then
            MsgBox("Please Select the Metal type...")
            cmbMetal.Focus()
            Exit Sub
        End If
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' The metal must match a Category_Mas name exactly; otherwise the save stops here with the
        ' reader closed.
        CurrCmd = New OleDb.OleDbCommand("SELECT Cat_Code From Category_Mas WHERE Cat_Name=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Name", cmbMetal.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtCatCode.Text = CurrDr("Cat_Code").ToString
        Else
            MsgBox("Please Select the Metal Type...")
            cmbMetal.Focus()
            CurrDr.Close()
            Exit Sub
        End If
        CurrDr.Close()
        ' Division is optional: an empty or unknown name leaves Div_Code as "-".
        CurrCmd = New OleDb.OleDbCommand("SELECT Div_Code From Division_Mas WHERE Div_Name=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Name", cmbItemDiv.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtDivCode.Text = CurrDr("Div_Code").ToString
        End If
        CurrDr.Close()

        Dim mThickFrom, mThickTo, mImageFile As String
        ' Stored names are upper case without apostrophes, which GetFirstItem relies on because it
        ' upper-cases the grid side only.
        txtName.Text = Replace(UCase(txtName.Text), "'", "")
        ' Removes spaces and common punctuation, then appends the code. Example: "A.B-C (X)" with
        ' code 7 becomes "ABCX7"; "GOLD RING 22K" with code 42 becomes "GOLDRING22K42".
        SearchName = Replace(txtName.Text, " ", "")
        SearchName = Replace(SearchName, ".", "")
        SearchName = Replace(SearchName, "-", "")
        SearchName = Replace(SearchName, "_", "")
        SearchName = Replace(SearchName, "'", "")
        SearchName = Replace(SearchName, "*", "")
        SearchName = Replace(SearchName, "/", "")
        SearchName = Replace(SearchName, "\", "")
        SearchName = Replace(SearchName, "!", "")
        SearchName = Replace(SearchName, "@", "")
        SearchName = Replace(SearchName, "$", "")
        SearchName = Replace(SearchName, "%", "")
        SearchName = Replace(SearchName, "^", "")
        SearchName = Replace(SearchName, "~", "")
        SearchName = Replace(SearchName, "&", "")
        SearchName = Replace(SearchName, "(", "")
        SearchName = Replace(SearchName, ")", "")
        SearchName = Replace(SearchName, "+", "")
        SearchName = SearchName & txtCode.Text

        mItemName = txtName.Text

        Dim strmImage As New MemoryStream

        ' picItem.Image must not be Nothing here. Add, Refresh and Delete set it to the noImage
        ' resource, so an item saved without a chosen picture stores that placeholder as JPEG.
        Dim bmpImage As New Bitmap(picItem.Image)

        bmpImage.Save(strmImage, System.Drawing.Imaging.ImageFormat.Jpeg)

        Dim imageBuffer() As Byte
        imageBuffer = strmImage.ToArray()
        strmImage.Close()

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Try
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            If Flag = 1 Then
                ' If the user kept the proposed code, AutoCode runs again so that a code taken in
                ' the meantime is skipped before the duplicate check.
                If txtCode.Text = txtAutoCode.Text Then
                    AutoCode()
                End If
                If CurrDr.IsClosed = False Then CurrDr.Close()
                CurrCmd = New OleDb.OleDbCommand("Select Itm_Code,Itm_Name FROM Item_Mas WHERE Itm_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Code", txtCode.Text)
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    MsgBox("This Item Code is already assigned to : " & CurrDr("Itm_Name").ToString & ". Change the CODE.")
                    txtCode.Focus()
                    CurrDr.Close()
                    Exit Sub
                Else
                    If CurrDr.IsClosed = False Then CurrDr.Close()
                    ' OleDb binds "?" markers by position, not by name. The ten parameters added
                    ' below must stay in this order: company, code, name, pack, bar code, search
                    ' name, category, division, HSN, metal. Tax and MRP go in inline through Val,
                    ' so "12.5%" becomes 12.5 and non-numeric text becomes 0.
                    strSQL = "INSERT INTO Item_Mas (Company_code,Itm_Code,Itm_Name,Itm_Pack,Itm_IGST,Itm_Mrp,Itm_BarCode,Opr_Dt,Itm_SearchName,Cat_Code,Div_Code,Itm_HSNCode,Metal_Name) " & _
                "VALUES (?,?,?,?," & Val(txtTax.Text) & "," & Val(txtMrp.Text) & ",?" & _
                ",'" & Date.Now.Date & "',?,?,?,?,?) "
                    CurrCmd.Connection = CurrConn
                    CurrCmd.CommandText = strSQL
                    CurrCmd.Parameters.Clear()
                    CurrCmd.Parameters.AddWithValue("@CompCode", CompCode & "")
                    CurrCmd.Parameters.AddWithValue("@Code", txtCode.Text)
                    CurrCmd.Parameters.AddWithValue("@Name", txtName.Text)
                    CurrCmd.Parameters.AddWithValue("@Pack", txtSalePack.Text)
                    CurrCmd.Parameters.AddWithValue("@BarCode", txtBarCode.Text)
                    CurrCmd.Parameters.AddWithValue("@SearchName", SearchName)
                    CurrCmd.Parameters.AddWithValue("@CatCode", txtCatCode.Text)
                    CurrCmd.Parameters.AddWithValue("@DivCode", txtDivCode.Text)
                    CurrCmd.Parameters.AddWithValue("@HSNCode", txtHSNCode.Text)
                    CurrCmd.Parameters.AddWithValue("@Metal", cmbMetal.Text)
                    CurrCmd.ExecuteNonQuery()
                    MessageBox.Show("Record Saved.")
                    Flag = 3
                End If
            End If
            If Flag = 2 Then
                If CurrDr.IsClosed = False Then CurrDr.Close()

                ' Nine positional markers: code, name, pack, picture path, category, division,
                ' HSN, metal, then the WHERE code. Because the code box is read-only in edit mode,
                ' the first and last carry the same value.
                strSQL = "UPDATE Item_Mas SET " & _
                    "Itm_Code=?," & _
                    "Itm_Name=?," & _
                    "Itm_Pack=?," & _
                    "Itm_IGST=" & Val(txtTax.Text) & "," & _
                    "Itm_PicPath=?," & _
                    "Itm_Mrp=" & Val(txtMrp.Text) & "," & _
                    "Cat_Code=?," & _
                    "Div_Code=?," & _
                    "Itm_HSNCode=?," & _
                    "Metal_Name=? " & _
                    "WHERE Itm_Code=?"
                CurrCmd.Connection = CurrConn
                CurrCmd.CommandText = strSQL
                CurrCmd.Parameters.Clear()
                CurrCmd.Parameters.AddWithValue("@Code", txtCode.Text)
                CurrCmd.Parameters.AddWithValue("@Name", txtName.Text)
                CurrCmd.Parameters.AddWithValue("@Pack", txtSalePack.Text)
                CurrCmd.Parameters.AddWithValue("@PicPath", txtItemId.Text)
                CurrCmd.Parameters.AddWithValue("@CatCode", txtCatCode.Text)
                CurrCmd.Parameters.AddWithValue("@DivCode", txtDivCode.Text)
                CurrCmd.Parameters.AddWithValue("@HSNCode", txtHSNCode.Text)
                CurrCmd.Parameters.AddWithValue("@Metal", cmbMetal.Text)
                CurrCmd.Parameters.AddWithValue("@WhereCode", txtCode.Text)
                CurrCmd.ExecuteNonQuery()
                MessageBox.Show("Record Updated.")
                Flag = 3
            End If
            ' The picture turned into imageBuffer above is stored with the item, where GridToText
            ' reads it back.
            CurrCmd = New OleDb.OleDbCommand("UPDATE Item_Mas SET Itm_Pic=? WHERE Itm_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", imageBuffer)
            CurrCmd.Parameters.AddWithValue("?", txtCode.Text)
            CurrCmd.ExecuteNonQuery()
            ' Reload the grid so the saved row appears in name order; the fields are then cleared
            ' for the next entry.
            strSQL = "Select Itm_Code,ITM_NAME,Itm_Pack,Itm_IGST,Itm_Pic,Itm_PicPath,Itm_Mrp,AutoCode,Cat_Code,Metal_Name,Div_Code,Div_Name,Itm_HSNCode FROM Item_Detail ORDER BY Itm_Name"
            FillDataInGrid()
            GridToText()
            cmdSave.Enabled = False
            mItemName = Me.txtName.Text
            ClearFields()
            txtSearch.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Moves the grid to the first row whose name starts with mItemName. Example: "GOLD" selects
    ''' "GOLD CHAIN" ahead of "GOLD RING", because the grid is sorted by name. The search text is
    ''' not upper-cased, so mixed-case input finds nothing, and errors are ignored.
    ''' </summary>
    Private Sub GetFirstItem()
        Dim strCheck, strFind As String
        Dim index, length As Integer
        Dim cm As CurrencyManager
        strFind = mItemName
        index = 0
        Try
            If mItemName <> "" Then
                length = Len(strFind)
                For index = 0 To Grid.RowCount - 1
                    strCheck = UCase(Grid.Item(1, index).Value)
                    strCheck = Strings.Left(strCheck, length)
                    If strCheck = strFind Then
                        cm = CType(Me.BindingContext.Item(Grid.DataSource), CurrencyManager)
                        cm.Position = index
                        GridToText()
                        Exit Sub
                    End If
                Next index
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Moves the current cell i rows up or down in the same column. A target outside the grid
    ''' throws and is swallowed, so Page Down near the end leaves the selection where it is.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        Try
            Dim row, col As Integer
            If Grid.SelectedCells.Count > 0 Then
                row = Grid.CurrentCell.RowIndex
                col = Grid.CurrentCell.ColumnIndex
                Dim grow As DataGridViewRow = Grid.CurrentRow
                Grid.CurrentCell = Grid.Item(col, row + i)
                Exit Sub
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' GridToText runs before the cell moves, so the ICode and IName handed back on Enter belong to
    ''' the row where Enter was pressed.
    ''' </summary>
    Private Sub Grid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyDown
        GridToText()
        If e.KeyCode = Keys.Enter Then
            Dim ColumnCount, RowCount As Integer
            ColumnCount = Grid.ColumnCount
            RowCount = Grid.RowCount
            Dim _cell As DataGridViewCell
            _cell = Grid.CurrentCell
            If _cell.ColumnIndex = ColumnCount - 1 Then
                If _cell.RowIndex < RowCount - 1 Then
                    Grid.CurrentCell = Grid.Item(0, _cell.RowIndex + 1)
                End If
            Else
                Grid.CurrentCell = Grid.Item(_cell.ColumnIndex + 1, _cell.RowIndex)
            End If
            e.Handled = True
            ICode = Me.txtCode.Text
            IName = Me.txtName.Text
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Double-click returns the row shown in the fields to the caller, passes the code to
    ''' CorrectItemBalance and closes the form.
    ''' </summary>
    Private Sub Grid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid.DoubleClick
        ICode = Me.txtCode.Text
        IName = Me.txtName.Text
        mItemName = IName
        CorrectItemBalance(ICode)
        Me.Close()
    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        GridToText()
    End Sub

    Private Sub txtItemId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtItemId.TextChanged

    End Sub

    ''' <summary>
    ''' Tracks the entered cell for GridToText and resets the shared EnterKey state each time the
    ''' selection changes.
    ''' </summary>
    Private Sub Grid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellEnter
        EnterKey = False
        iRow = e.RowIndex
        iCol = e.ColumnIndex
    End Sub

    Private Sub Grid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyUp
        GridToText()
    End Sub

    Private Sub Grid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Grid.KeyPress
        If e.KeyChar = Chr(13) Then
            ICode = Me.txtCode.Text
            IName = Me.txtName.Text
            CorrectItemBalance(ICode)
            mItemName = IName
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Incremental search, used only in general, non-global mode. It upper-cases the trimmed text
    ''' and selects the first row whose SearchColumn value starts with it. Example: typing "go"
    ''' matches "GOLD CHAIN". With no match, the full item list is reloaded, which puts the
    ''' selection back on the first row.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Dim strCheck, strFind As String
        Dim index, length As Integer
        Dim cm As CurrencyManager
        Dim FilterString As String
        FilterString = "%"
        strFind = UCase(Trim(txtSearch.Text))
        Try
            If txtSearch.Text <> "" And chkGlobal.Checked = False And btnGeneral.Checked = True Then
                length = Len(strFind)
                For index = 0 To Grid.RowCount - 1
                    strCheck = UCase(Grid.Item(SearchColumn, index).Value)
                    strCheck = Strings.Left(strCheck, length)
                    If strCheck = strFind Then
                        cm = CType(Me.BindingContext.Item(Grid.DataSource), CurrencyManager)
                        cm.Position = index
                        Grid.FirstDisplayedScrollingRowIndex = index
                        GridToText()
                        Exit Sub
                    End If
                Next index
                'Since Item Not Found - Reset and Search the Entire String
                If btnGeneral.Checked = True Then strSQL = "Select Itm_Code,ITM_NAME,Itm_Pack,Itm_IGST,Itm_Pic,Itm_PicPath,Itm_Mrp,AutoCode,Cat_Code,Metal_Name,Div_Code,Div_Name,Itm_HSNCode FROM Item_Detail ORDER BY Itm_Name"
                FillDataInGrid()
            End If
            GridToText()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Up and Down move one row, and Page Down and Page Up move seven. The grid takes focus only
    ''' for the move, then the caret goes back to the end of the search text so typing continues.
    ''' Delete clears the search, which through TextChanged just refreshes the fields.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Down Then
            Grid.Focus()
            MoveRow(+1)
            txtSearch.Select(txtSearch.Text.Length, 0)
            txtSearch.Focus()
        End If
        If e.KeyCode = Keys.Up Then
            Grid.Focus()
            MoveRow(-1)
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
        If e.KeyData = Keys.Next Then
            Grid.Focus()
            MoveRow(+7)
            txtSearch.Select(txtSearch.Text.Length, 0)
            txtSearch.Focus()
        End If
        If e.KeyData = Keys.Prior Then
            Grid.Focus()
            MoveRow(-7)
            txtSearch.Select(txtSearch.Text.Length, 0)
            txtSearch.Focus()
        End If
        GridToText()
    End Sub

    ''' <summary>
    ''' Enter returns the displayed item (code, name, pack), sets NotSelected False and closes.
    ''' Escape clears the returned code and name and sets NotSelected True, so the caller can tell a
    ''' cancel from a choice.
    ''' </summary>
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = Chr(13) Then
            ICode = Me.txtCode.Text
            IName = Me.txtName.Text
            IPack = Me.txtSalePack.Text
            Call CorrectItemBalance(ICode)
            NotSelected = False
            mItemName = IName
            Me.Close()
        End If
        If e.KeyChar = Chr(27) Then
            ICode = ""
            IName = ""
            NotSelected = True
            Me.Close()
        End If
    End Sub

    Private Sub btnGeneral_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGeneral.CheckedChanged
        SearchColumn = 1
        txtSearch.Focus()
    End Sub

    ''' <summary>
    ''' Global mode only records "GLOBAL" in SearchType; txtSearch_TextChanged skips its row scan
    ''' whenever chkGlobal is checked.
    ''' </summary>
    Private Sub chkGlobal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGlobal.CheckedChanged
        If chkGlobal.Checked = True Then
            SearchType = "GLOBAL"
        Else
            SearchType = ""
        End If
        SearchColumn = 1
        txtSearch.Focus()
    End Sub

    Private Sub cmdSave_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.GotFocus
        Dim btn As Control
        btn = CType(sender, Control)
    End Sub

    Private Sub MouseEnterEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.MouseEnter, cmdExit.MouseEnter, cmdEdit.MouseEnter, cmdDelete.MouseEnter, cmdAdd.MouseEnter, cmdRefresh.MouseEnter
        Dim btn As Control
        btn = CType(sender, Control)
    End Sub

    ''' <summary>
    ''' While adding, typing a name moves the grid to the first existing item with that prefix so
    ''' the user can spot near-duplicates. GridToText is deliberately not called, as it would
    ''' overwrite the name being typed.
    ''' </summary>
    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        If Flag = 1 Then
            Dim strCheck, strFind As String
            Dim index, length As Integer
            Dim cm As CurrencyManager
            Dim FilterString As String
            FilterString = "%"
            strFind = UCase(Trim(txtName.Text))
            Try
                length = Len(strFind)
                For index = 0 To Grid.RowCount - 1
                    strCheck = UCase(Grid.Item(SearchColumn, index).Value)
                    strCheck = Strings.Left(strCheck, length)
                    If strCheck = strFind Then
                        cm = CType(Me.BindingContext.Item(Grid.DataSource), CurrencyManager)
                        cm.Position = index
                        Exit Sub
                    End If
                Next index
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The empty-string check matters because Clipboard.SetText throws for empty text.
    ''' </summary>
    Private Sub txtName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.Leave
        If Flag = 1 And txtName.Text <> "" Then
            Clipboard.SetText(txtName.Text)
        End If
    End Sub

    ''' <summary>
    ''' Loads a picture from disk into picItem only; it reaches the database when Save re-encodes
    ''' picItem.Image as JPEG. A file that is not a valid image raises ArgumentException, which is
    ''' shown as a message.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim imageFile As String
        Try
            Dim myImage As FileDialog = New OpenFileDialog
            myImage.Filter = "Image File (*.jpg;*.bmp;*.gif;*.png;*.*)|*.jpg;*.bmp;*.gif;*.png;*.*"
            If myImage.ShowDialog() = Windows.Forms.DialogResult.OK Then
                imageFile = myImage.FileName
                Dim bm As New Bitmap(imageFile)
                picItem.SizeMode = PictureBoxSizeMode.StretchImage
                picItem.Image = bm
                picItem.Image = System.Drawing.Image.FromFile(myImage.FileName)
            End If
            myImage = Nothing
        Catch ae As ArgumentException
            imageFile = " "
            MessageBox.Show(ae.Message)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The Enter chain ends at Save: MRP goes to bar code, bar code to HSN code, and HSN code to
    ''' the Save button.
    ''' </summary>
    Private Sub txtMrp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMrp.KeyPress
        If e.KeyChar = Chr(13) Then
            txtBarCode.Focus()
        End If
    End Sub

    Private Sub txtBarCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarCode.KeyPress
        If e.KeyChar = Chr(13) Then
            txtHSNCode.Focus()

        End If
    End Sub

    Private Sub txtHSNCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHSNCode.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdSave.Focus()
        End If
    End Sub
End Class
