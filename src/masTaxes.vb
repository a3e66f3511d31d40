''' <summary>
''' Maintains tax master records: Tax_Mas is loaded into a read-only grid through a BindingSource,
''' and the current row is copied into the edit controls by clicking or by the navigation buttons.
''' Saving turns the controls back into one-character codes, updates or inserts the Tax_Mas row
''' keyed on the code, and mirrors code and name into a Party_Mas row with the same code. Add sets
''' Flag to 1 and Edit sets it to 2, and only Add mode checks for a duplicate code before writing.
''' All database work goes through the shared CurrConn, CurrCmd and CurrDr objects declared outside
''' this class, so each step closes the previous reader before executing again. Enter-key handlers
''' chain focus through the fields in entry order, ending at Save.
''' </summary>
Public Class masTaxes
    Dim ds As New DataSet
    ''' <summary>
    ''' Replaced with a new instance on every FillDataInGrid call, so the navigation buttons and the
    ''' name search act on the latest load.
    ''' </summary>
    Dim WithEvents bnd As BindingSource
    ''' <summary>
    ''' Starts at 0, becomes 1 after Add and 2 after Edit; only the value 1 makes cmdSave_Click
    ''' reject an existing code.
    ''' </summary>
    Dim Flag As Integer
    Dim tempCode As String
    Dim ZoneName As String
    Private Sub masTaxes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With ScreenResOK the panel is centred on a maximised form; otherwise the form scrolls
        ' and sizes itself to its contents.
        If MainModule.ScreenResOK = True Then
            Call Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        txtCode.Clear()
        txtName.Clear()
        cmdAdd.Focus()
        ' FillDataInGrid also makes txtCode read-only, so the code can only be typed after Add
        ' unlocks it.
        FillDataInGrid()
        cmdAdd.Focus()
    End Sub
    Private Sub ClearFields()
        txtCode.Clear()
        txtName.Clear()
        txtFrom.Clear()
        txtSurRate.Clear()
        txtTaxRate.Clear()
    End Sub
    Public Sub Center_Form()
        Dim X As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' Y is 90% of the working height, e.g. 1000 gives 900, and a 600-high panel then gets Top
        ' = (900 - 600) / 2 = 150.
        Dim Y As Integer = CInt(Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.1))

        Me.WindowState = FormWindowState.Maximized
        Panel1.Left = CInt((X - Panel1.Width) / 2)
        Panel1.Top = CInt((Y - Panel1.Height) / 2)
    End Sub

    Private Sub FillDataInGrid()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        ' The column order here fixes the indices 0 to 9 that GridToText reads, so a change to
        ' this list must be matched there; ordering by Tax_SalePurchase groups purchase codes
        ' before sale codes.
        Dim da As New OleDb.OleDbDataAdapter("Select Tax_Code,Tax_Name,Tax_Type,Tax_Rate,Tax_Form,Tax_VatBenifit,Tax_SalePurchase,Tax_Relate,Tax_SurPer,AsPerItem FROM Tax_Mas ORDER BY Tax_SalePurchase,Tax_Code", CurrConn)

        Dim ds As New DataSet
        Dim cb As New OleDb.OleDbCommandBuilder(da)

        ds.Clear()
        ' FillSchema brings the table's key and column information into the DataSet before the
        ' rows are filled.
        da.FillSchema(ds, SchemaType.Source, "Tax_Mas")
        da.Fill(ds, "Tax_Mas")
        bnd = New BindingSource
        bnd.DataMember = "Tax_Mas"
        bnd.DataSource = ds
        Grid.DataSource = bnd
        Grid.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Grid.GridColor = Color.SkyBlue
        Grid.AllowUserToResizeRows = True
        Grid.DefaultCellStyle.SelectionForeColor = Color.White
        ' Null cells only display as NA; the underlying value stays DBNull for GridToText.
        Grid.DefaultCellStyle.NullValue = "NA"
        Grid.Columns.Item(0).HeaderText = "Code"
        Grid.Columns.Item(1).HeaderText = "Name"
        Grid.Columns.Item(0).Width = 50
        Grid.Columns.Item(1).Width = 250
        ' Editing happens only through the text controls and Save, never in the grid itself.
        Grid.ReadOnly = True
        txtCode.ReadOnly() = True

    End Sub

    Private Sub Grid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid.Click
        Dim RowMark As Integer
        Dim ColMark As Integer
        RowMark = Grid.CurrentCellAddress.Y
        ColMark = Grid.CurrentCellAddress.X
        ' Copies whatever row the click left current into the edit controls.
        Call GridToText()

    End Sub

    ''' <summary>
    ''' Reads the current grid row by column index and converts every value to a string, so a DBNull
    ''' in any column other than 9 raises an exception that the Catch reports, leaving the later
    ''' controls unchanged. Setting txtName.Text also fires txtName_TextChanged, which moves the
    ''' position to the first row whose name starts with that text.
    ''' </summary>
    Private Sub GridToText()
        Try
            ' With an empty grid CurrentRow is Nothing, and the resulting exception ends up in the
            ' message box.
            Dim CurrentRow As Integer = Grid.CurrentRow.Index
            Dim RelatedToPartyCode As String

            txtCode.Text = Grid.Item(0, CurrentRow).Value
            txtName.Text = Grid.Item(1, CurrentRow).Value
            Dim taxType As String = Grid.Item(2, CurrentRow).Value
            txtTaxRate.Text = Grid.Item(3, CurrentRow).Value
            txtFrom.Text = Grid.Item(4, CurrentRow).Value
            Dim vatBenifitYesNo As String = Grid.Item(5, CurrentRow).Value
            Dim saleOrPurchase As String = Grid.Item(6, CurrentRow).Value
            RelatedToPartyCode = Grid.Item(7, CurrentRow).Value
            txtSurRate.Text = Grid.Item(8, CurrentRow).Value

            ' Only the AsPerItem column is guarded against DBNull, and it falls back to an empty
            ' string, which unchecks the box.
            Dim AsPerItemCondt As String = IIf(Not IsDBNull(Grid.Item(9, CurrentRow).Value), Grid.Item(9, CurrentRow).Value, "")

            ' Any value other than S, including an empty one, selects Purchase.
            If saleOrPurchase = "S" Then
                btnSale.Checked = True
            Else
                btnPurchase.Checked = True
            End If

            ' This code-to-label table is the reverse of the one in cmdSave_Click and both must be
            ' kept in step; an unknown code leaves the combo showing its previous text.
            If taxType = "L" Then
                cmbTaxType.Text = "Local"

            ElseIf taxType = "C" Then
                cmbTaxType.Text = "Central"

            ElseIf taxType = "I" Then
                cmbTaxType.Text = "Out Side of Country"

            ElseIf taxType = "X" Then
                cmbTaxType.Text = "Exempted"
            ElseIf taxType = "T" Then
                cmbTaxType.Text = "Stock Transfer"
            ElseIf taxType = "P" Then
                cmbTaxType.Text = "Capital Goods"
            ElseIf taxType = "1" Then
                cmbTaxType.Text = "Exemted Party"
            ElseIf taxType = "2" Then
                cmbTaxType.Text = "Exemted Item"
            ElseIf taxType = "3" Then
                cmbTaxType.Text = "Consignment Transfer"
            ElseIf taxType = "4" Then
                cmbTaxType.Text = "Others"
            End If

            ' Any value other than Y selects No.
            If vatBenifitYesNo = "Y" Then
                btnYes.Checked = True
            Else
                btnNo.Checked = True
            End If

            If AsPerItemCondt = "Y" Then
                Me.chkAsPerItem.Checked = True
            Else
                Me.chkAsPerItem.Checked = False
            End If


            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

            ' Tax_Relate holds a party code, so the party name is looked up for display; when no
            ' party matches, cmbTaxRelate keeps its previous text.
            CurrCmd = New OleDb.OleDbCommand("SELECT Pr_Name FROM Party_Mas WHERE Pr_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", RelatedToPartyCode)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                CurrDr.Read()
                cmbTaxRelate.Text = IIf(Not IsDBNull(CurrDr("Pr_Name")), CurrDr("Pr_Name"), "-")
            End If

            ' The shared reader must be closed here because the next command on CurrConn opens a
            ' new one.
            If CurrDr.IsClosed = False Then CurrDr.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns the controls into column values, resolves the chosen party name to its code, then
    ''' upserts Tax_Mas and Party_Mas in turn, each in its own Try, and finally reloads the grid.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim sp_val As String
        Dim TaxType As String = ""
        Dim AddVatBenifit As String
        Dim AsPerItem As String
        Dim FromParty As String = ""
        Dim HeadAccount As String

        If btnSale.Checked = True Then
            sp_val = "S"
        Else
            sp_val = "P"
        End If
        ' Text not in this list leaves TaxType as an empty string, and that empty value is what
        ' gets saved.
        If cmbTaxType.Text = "Local" Then
            TaxType = "L"
        ElseIf cmbTaxType.Text = "Central" Then
            TaxType = "C"
        ElseIf cmbTaxType.Text = "Out Side of Country" Then
            TaxType = "I"
        ElseIf cmbTaxType.Text = "Exempted" Then
            TaxType = "X"
        ElseIf cmbTaxType.Text = "Stock Transfer" Then
            TaxType = "T"
        ElseIf cmbTaxType.Text = "Capital Goods" Then
            TaxType = "P"

        ElseIf cmbTaxType.Text = "Exemted Party" Then
            TaxType = "1"
        ElseIf cmbTaxType.Text = "Exemted Item" Then
            TaxType = "2"
        ElseIf cmbTaxType.Text = "Consignment Transfer" Then
            TaxType = "3"
        ElseIf cmbTaxType.Text = "Others" Then
            TaxType = "4"
        End If
        ' HeadAccount becomes Grp_Code of the mirrored Party_Mas row, 004 for purchase codes and
        ' 003 for sale codes.
        If btnPurchase.Checked = True Then
            HeadAccount = "004"
        Else
            HeadAccount = "003"
        End If

        ' The uppercase name is written back into the textbox, so the saved name and the on-screen
        ' name match.
        txtName.Text = UCase(txtName.Text)
        ' The search name drops spaces and the listed punctuation, then gets the code appended,
        ' e.g. name "Vat 5%" with code T01 becomes "VAT5T01".
        Dim VarSearchName As String = Replace(txtName.Text, " ", "")
        VarSearchName = Replace(VarSearchName, ".", "")
        VarSearchName = Replace(VarSearchName, "-", "")
        VarSearchName = Replace(VarSearchName, "_", "")
        VarSearchName = Replace(VarSearchName, "'", "")
        VarSearchName = Replace(VarSearchName, "*", "")
        VarSearchName = Replace(VarSearchName, "/", "")
        VarSearchName = Replace(VarSearchName, "\", "")
        VarSearchName = Replace(VarSearchName, "!", "")
        VarSearchName = Replace(VarSearchName, "@", "")
        VarSearchName = Replace(VarSearchName, "$", "")
        VarSearchName = Replace(VarSearchName, "%", "")
        VarSearchName = Replace(VarSearchName, "^", "")
        VarSearchName = Replace(VarSearchName, "~", "")
        VarSearchName = Replace(VarSearchName, "&", "")
        VarSearchName = Replace(VarSearchName, "(", "")
        VarSearchName = Replace(VarSearchName, ")", "")
        VarSearchName = Replace(VarSearchName, "+", "")

        VarSearchName = VarSearchName & txtCode.Text

        If btnYes.Checked = True Then
            AddVatBenifit = "Y"
        Else
            AddVatBenifit = "N"
        End If

        If chkAsPerItem.Checked = True Then
            AsPerItem = "Y"
        Else
            AsPerItem = "N"
        End If

        ' Blank rates are stored as 0 rather than as empty text.
        If txtTaxRate.Text = "" Then
            txtTaxRate.Text = "0"
        End If
        If txtSurRate.Text = "" Then
            txtSurRate.Text = "0"
        End If

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        ' Reverse of the lookup in GridToText: the selected party name is turned into its code,
        ' and FromParty stays empty when no party has that name.
        CurrCmd = New OleDb.OleDbCommand("SELECT Pr_Code FROM Party_Mas WHERE Pr_Name=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", cmbTaxRelate.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            FromParty = IIf(Not IsDBNull(CurrDr("Pr_Code")), CurrDr("Pr_Code"), "-")
        End If
        If CurrDr.IsClosed = False Then CurrDr.Close()


        ' Only in Add mode does an existing code stop the save; the reader is closed and nothing
        ' is written.
        If Flag = 1 Then
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

            CurrCmd = New OleDb.OleDbCommand("Select Tax_code FROM Tax_Mas WHERE Tax_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", txtCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                MsgBox("Code Already Assigned ")
                CurrDr.Close()
                txtCode.Focus()
                Exit Sub
            End If
        End If

        If CurrDr.IsClosed = False Then CurrDr.Close()
        ' Whether the code already exists decides between UPDATE and INSERT, so Edit mode, or Add
        ' with a new code, reaches one of the two branches.
        CurrCmd = New OleDb.OleDbCommand("Select Tax_code FROM Tax_Mas WHERE Tax_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", txtCode.Text)
        CurrDr = CurrCmd.ExecuteReader
        Try
            If CurrDr.HasRows = True Then
                If CurrDr.IsClosed = False Then CurrDr.Close()
                ' OleDb parameters are positional, so the AddWithValue calls must follow the order
                ' of the question marks, with the last one feeding the WHERE key.
                CurrCmd = New OleDb.OleDbCommand("UPDATE Tax_Mas SET Tax_Code=?,Tax_Name=?,Tax_Type=?,Tax_Rate=?,Tax_Form=?,Tax_VatBenifit=?,Tax_SalePurchase=?,Tax_Relate=?,Tax_Surper=?,AsPerItem=? WHERE Tax_Code=? ", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", txtCode.Text)
                CurrCmd.Parameters.AddWithValue("?", txtName.Text)
                CurrCmd.Parameters.AddWithValue("?", TaxType)
                CurrCmd.Parameters.AddWithValue("?", txtTaxRate.Text)
                CurrCmd.Parameters.AddWithValue("?", txtFrom.Text)
                CurrCmd.Parameters.AddWithValue("?", AddVatBenifit)
                CurrCmd.Parameters.AddWithValue("?", sp_val)
                CurrCmd.Parameters.AddWithValue("?", FromParty)
                CurrCmd.Parameters.AddWithValue("?", txtSurRate.Text)
                CurrCmd.Parameters.AddWithValue("?", AsPerItem)
                CurrCmd.Parameters.AddWithValue("?", txtCode.Text)
                CurrCmd.ExecuteNonQuery()
            Else

                If CurrDr.IsClosed = False Then CurrDr.Close()

                CurrCmd = New OleDb.OleDbCommand("INSERT INTO Tax_Mas (Tax_Code,Tax_Name,Tax_Type,Tax_Rate,Tax_Form,Tax_VatBenifit,Tax_SalePurchase,Tax_Relate,Tax_Surper,AsPerItem) VALUES (?,?,?,?,?,?,?,?,?,?)", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", txtCode.Text)
                CurrCmd.Parameters.AddWithValue("?", txtName.Text)
                CurrCmd.Parameters.AddWithValue("?", TaxType)
                ' Val takes the leading numeric part, e.g. "12.5%" gives 12.5 and "abc" gives 0.
                CurrCmd.Parameters.AddWithValue("?", Val(txtTaxRate.Text))
                CurrCmd.Parameters.AddWithValue("?", txtFrom.Text)
                CurrCmd.Parameters.AddWithValue("?", AddVatBenifit)
                CurrCmd.Parameters.AddWithValue("?", sp_val)
                CurrCmd.Parameters.AddWithValue("?", FromParty)
                CurrCmd.Parameters.AddWithValue("?", Val(txtSurRate.Text))
                CurrCmd.Parameters.AddWithValue("?", AsPerItem)
                CurrCmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        If CurrDr.IsClosed = False Then CurrDr.Close()
        ' The tax code is kept as a party record with the same code, grouped under HeadAccount and
        ' placed under the related party through Pr_Under.
        CurrCmd = New OleDb.OleDbCommand("Select Pr_code FROM Party_Mas WHERE Pr_Code=? ", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", txtCode.Text)
        CurrDr = CurrCmd.ExecuteReader
        Try

            If CurrDr.HasRows = True Then
                If CurrDr.IsClosed = False Then CurrDr.Close()
                ' As above, the parameter order must match the placeholders, with the code given
                ' twice, once as the new value and once as the key.
                CurrCmd = New OleDb.OleDbCommand("UPDATE Party_Mas SET Pr_Code=?,Pr_Name=?,Grp_Code=?,Pr_Under=?,Pr_SearchName=? WHERE Pr_Code=? ", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", txtCode.Text)
                CurrCmd.Parameters.AddWithValue("?", txtName.Text)
                CurrCmd.Parameters.AddWithValue("?", HeadAccount)
                CurrCmd.Parameters.AddWithValue("?", FromParty)
                CurrCmd.Parameters.AddWithValue("?", VarSearchName)
                CurrCmd.Parameters.AddWithValue("?", txtCode.Text)
                CurrCmd.ExecuteNonQuery()
            Else

                If CurrDr.IsClosed = False Then CurrDr.Close()

                CurrCmd = New OleDb.OleDbCommand("INSERT INTO Party_Mas (Pr_Code,Pr_Name,Grp_Code,Pr_Under,Pr_SearchName) VALUES (?,?,?,?,?)", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", txtCode.Text)
                CurrCmd.Parameters.AddWithValue("?", txtName.Text)
                CurrCmd.Parameters.AddWithValue("?", HeadAccount)
                CurrCmd.Parameters.AddWithValue("?", FromParty)
                CurrCmd.Parameters.AddWithValue("?", VarSearchName)
                CurrCmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' Errors in either block are only shown and then swallowed, so this message and the reload
        ' run even after a failed write.
        MessageBox.Show("Record Saved.")
        Call FillDataInGrid()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' The form closes whatever the outcome of the connection check.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Me.Close()
    End Sub

    Private Sub cmdTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTop.Click
        ' Moving the BindingSource also moves the grid's current row, which is what GridToText
        ' then reads; MoveFirst and the other moves do nothing at the ends of the list.
        bnd.MoveFirst()
        Call GridToText()
    End Sub

    Private Sub cmdBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBottom.Click
        bnd.MoveLast()
        Call GridToText()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        bnd.MoveNext()
        Call GridToText()
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        bnd.MovePrevious()
        Call GridToText()
    End Sub


    Private Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Only code and name are cleared, while the other fields and Flag keep their values.
        txtCode.Clear()
        txtName.Clear()
        cmdAdd.Focus()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' An empty code means no row has been loaded or entered, so there is nothing to delete.
        If txtCode.Text = "" Then
            MsgBox("Please select the record to delete!")
            Exit Sub
        End If

        Call myToolTip.SetToolTip(cmdDelete, "DELETE the records <Alt+D>")
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Any Ledger_Trn row with this code as its party code blocks the delete.
        CurrCmd = New OleDb.OleDbCommand("Select Pr_Code FROM Ledger_Trn WHERE Pr_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", txtCode.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            MsgBox("This code has transactions. Can not delete this code!")
            txtCode.Focus()
        Else
            ' Yes is the default button, so pressing Enter confirms the delete.
            If MessageBox.Show("Do U Want to Delete the Record", "Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                If CurrDr.IsClosed = False Then CurrDr.Close()
                ' The delete removes only the Tax_Mas row with this code.
                CurrCmd = New OleDb.OleDbCommand("Delete FROM Tax_Mas WHERE Tax_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", txtCode.Text)
                CurrCmd.ExecuteNonQuery()
                MessageBox.Show("Record Delete!")
            End If
        End If

        ' The grid is reloaded and the fields cleared on every path past the empty-code check,
        ' including a blocked or cancelled delete.
        Call FillDataInGrid()
        Call ClearFields()

    End Sub


    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Flag 2 skips the duplicate check, and txtCode stays read-only, so saving updates the row
        ' that is loaded.
        Flag = 2
        txtName.Focus()
    End Sub


    Private Sub btnSale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnSale.KeyPress
        ' Enter on either Sale or Purchase moves to the code; the chain continues through name,
        ' tax type, form, rate, surcharge, Yes/No and party, and ends at Save.
        If e.KeyChar = Chr(13) Then
            txtCode.Focus()
        End If
    End Sub


    Private Sub btnPurchase_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnPurchase.KeyPress
        If e.KeyChar = Chr(13) Then
            txtCode.Focus()
        End If
    End Sub


    Private Sub txtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCode.KeyPress
        ' On Enter the code is checked at once, so a duplicate keeps focus on txtCode and a new
        ' code moves on to the name.
        If e.KeyChar = Chr(13) Then
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDb.OleDbCommand("Select Tax_code FROM Tax_Mas WHERE Tax_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", txtCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                MsgBox("Code Already Assigned ")
                txtCode.Focus()
            Else
                txtName.Focus()
            End If
        End If
    End Sub


    Private Sub txtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbTaxType.Focus()

        End If
    End Sub

    Private Sub cmbTaxType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTaxType.KeyPress
        If e.KeyChar = Chr(13) Then
            txtFrom.Focus()
        End If
    End Sub

    Private Sub txtFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFrom.KeyPress
        If e.KeyChar = Chr(13) Then
            txtTaxRate.Focus()
        End If
    End Sub


    Private Sub txtTaxRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTaxRate.KeyPress
        If e.KeyChar = Chr(13) Then
            txtSurRate.Focus()
        End If
    End Sub

    Private Sub txtSurRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSurRate.KeyPress
        If e.KeyChar = Chr(13) Then
            btnYes.Focus()
        End If
    End Sub

    Private Sub btnYes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnYes.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbTaxRelate.Focus()
        End If
    End Sub

    Private Sub btnNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnNo.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbTaxRelate.Focus()
        End If
    End Sub

    Private Sub cmbTaxRelate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTaxRelate.GotFocus
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' The party list is queried again each time the combo gains focus, and only parties in
        ' group 007 are offered, sorted by name.
        Dim daparty As New OleDb.OleDbDataAdapter("Select Pr_Name FROM Party_Mas Where Grp_Code='007' Order By Pr_Name", CurrConn)
        Dim dsParty As New DataSet
        daparty.Fill(dsParty, "Pr_Name")
        cmbTaxRelate.DataSource = dsParty.Tables("Pr_Name").DefaultView
        cmbTaxRelate.DisplayMember = "Pr_Name"
    End Sub


    Private Sub cmbTaxRelate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTaxRelate.KeyPress
        ' Any key, not only Enter, moves focus to Save.
        cmdSave.Focus()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Unlocks the code, sets Add mode so Save checks for duplicates, and clears all entry
        ' fields.
        txtCode.ReadOnly = False
        Flag = 1
        ClearFields()
        btnSale.Focus()
    End Sub

    ''' <summary>
    ''' Searches as the user types: the first grid row whose name starts with the typed text,
    ''' ignoring case and outer spaces, becomes the current row, e.g. "cap" matches "CAPITAL GOODS".
    ''' Rows are scanned in grid order, by sale/purchase then code. Errors such as a null name cell
    ''' are ignored.
    ''' </summary>
    Private Sub txtName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        Dim i As Integer
        Dim lennum As Integer
        Dim currman As CurrencyManager
        Dim currno As String
        Dim SearchText As String = UCase(Trim(txtName.Text))
        Try
            If txtName.Text <> "" Then
                lennum = Len(SearchText)
                For i = 0 To Grid.RowCount - 1
                    currno = UCase(Grid(1, i).Value)
                    currno = Strings.Left(currno, lennum)
                    If currno = SearchText Then
                        ' Setting the CurrencyManager position of the grid's BindingSource moves
                        ' the grid selection without changing the edit fields.
                        currman = CType(Me.BindingContext(Grid.DataSource), CurrencyManager)
                        currman.Position = i
                        Exit Sub
                    End If
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub
End Class
