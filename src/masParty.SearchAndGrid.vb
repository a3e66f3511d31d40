' Searches and navigates a party list bound to a grid, and returns the chosen party to whoever
' opened the form. Typing in the search box either jumps to the first grid row whose search column
' starts with the typed text, or, when the global box is checked, rebuilds strSQL against
' Party_Detail and reloads the grid through FillDataInGrid. Arrow and page keys in the search box
' move the grid's current row while typing stays in the search box. GridToText is called after
' each row change. Enter, double-click, or grid Enter in PHELP mode copy txtCode and txtName into
' LCode and LName, call CorrectLedgerBalance and close the form.
Imports System.Data.SqlClient
Partial Public Class masParty
    Inherits System.Windows.Forms.Form


#Region "Filter Grid Data"

    ''' <summary>
    ''' Local mode stops at the first prefix match, so order matters. For example, typing "ra" gives
    ''' Str2 = "RA" and mLen = 2, and a row holding "Rail Traders" becomes "RAIL TRADERS", whose
    ''' left two characters are "RA", so that row is selected.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Dim i As Integer
        Dim mLen As Integer

        Dim cmt As CurrencyManager
        Dim str1 As String
        Dim Str2 As String
        Dim strS As String = "%"

        ' The condition below tests the untrimmed text, so a search of only spaces passes it. Str2
        ' is then empty, mLen is 0, and Left gives "" for every row, so row 0 is selected.
        str2 = UCase(Trim(txtSearch.Text))
        Try
            If txtSearch.Text <> "" And chkGlobal.Checked = False Then
                mLen = Len(Str2)
                For i = 0 To Grid.RowCount - 1
                    ' Appending an empty string makes an empty cell compare as empty text.
                    ' Upper-casing both sides makes the match ignore case.
                    str1 = UCase(Grid.Item(SearchColumn, i).Value & "")
                    str1 = Strings.Left(str1, mLen)

                    If str1 = str2 Then
                        ' Moving the CurrencyManager position changes the bound current row. The
                        ' scroll brings the match to the top of the view.
                        cmt = DirectCast(Me.BindingContext(Me.Grid.DataSource), CurrencyManager)
                        cmt.Position = i
                        Grid.FirstDisplayedScrollingRowIndex = i
                        GridToText()
                        Exit Sub
                    End If
                Next
            ElseIf txtSearch.Text <> "" And chkGlobal.Checked = True Then
                ' An empty FilterCode searches every group. Otherwise the same four queries are
                ' restricted to that Grp_Code. If no search-field option is checked, strSQL keeps
                ' whatever query it held before.
                If FilterCode = "" Then
                    If btnGeneral.Checked = True Then
                        ' The % on both sides makes this a contains match, not a prefix match.
                        ' Single quotes are doubled, so typing a'b yields Like '%A''B%'. Results
                        ' come back ordered by Pr_Name whichever field is searched.
                        strSQL = "Select Pr_Code,Pr_Name,Grp_Code,Grp_Name,Pr_OBalDr,Pr_OBalCr,Pr_Address,City_Name,City_Pin,Pr_Phone,Pr_Fax,Pr_Licence,Pr_GstNo,Pr_Cont,Pr_Mobile,Pr_Ps,Pr_Under,Pr_PanNo,Pr_AadharNo,Pr_Email,Pr_CamtDr,Pr_CAmtCr,Pr_system,Pr_SilverOpen,Pr_GoldOpen,Pr_SilverOpenK,Pr_GoldOpenK,Pr_OBalDrK,Pr_OBalCrK,TCSNotApply  FROM Party_Detail Where Pr_Name Like '" & strS & Replace(UCase(txtSearch.Text), "'", "''") & strS & "'  ORDER BY Pr_Name"
                    ElseIf btnTelephone.Checked = True Then
                        strSQL = "Select Pr_Code,Pr_Name,Grp_Code,Grp_Name,Pr_OBalDr,Pr_OBalCr,Pr_Address,City_Name,City_Pin,Pr_Phone,Pr_Fax,Pr_Licence,Pr_GstNo,Pr_Cont,Pr_Mobile,Pr_Ps,Pr_Under,Pr_PanNo,Pr_AadharNo,Pr_Email,Pr_CamtDr,Pr_CAmtCr,Pr_system,Pr_SilverOpen,Pr_GoldOpen,Pr_SilverOpenK,Pr_GoldOpenK,Pr_OBalDrK,Pr_OBalCrK,TCSNotApply  FROM Party_Detail Where Pr_Phone Like '" & strS & Replace(UCase(txtSearch.Text), "'", "''") & strS & "'  ORDER BY Pr_Name"
                    ElseIf btnAddress.Checked = True Then
                        strSQL = "Select Pr_Code,Pr_Name,Grp_Code,Grp_Name,Pr_OBalDr,Pr_OBalCr,Pr_Address,City_Name,City_Pin,Pr_Phone,Pr_Fax,Pr_Licence,Pr_GstNo,Pr_Cont,Pr_Mobile,Pr_Ps,Pr_Under,Pr_PanNo,Pr_AadharNo,Pr_Email,Pr_CamtDr,Pr_CAmtCr,Pr_system,Pr_SilverOpen,Pr_GoldOpen,Pr_SilverOpenK,Pr_GoldOpenK,Pr_OBalDrK,Pr_OBalCrK,TCSNotApply  FROM Party_Detail Where Pr_Address Like '" & strS & Replace(UCase(txtSearch.Text), "'", "''") & strS & "'  ORDER BY Pr_Name"
                    ElseIf btnCode.Checked = True Then
                        strSQL = "Select Pr_Code,Pr_Name,Grp_Code,Grp_Name,Pr_OBalDr,Pr_OBalCr,Pr_Address,City_Name,City_Pin,Pr_Phone,Pr_Fax,Pr_Licence,Pr_GstNo,Pr_Cont,Pr_Mobile,Pr_Ps,Pr_Under,Pr_PanNo,Pr_AadharNo,Pr_Email,Pr_CamtDr,Pr_CAmtCr,Pr_system,Pr_SilverOpen,Pr_GoldOpen,Pr_SilverOpenK,Pr_GoldOpenK,Pr_OBalDrK,Pr_OBalCrK,TCSNotApply  FROM Party_Detail Where Pr_Code Like '" & strS & Replace(UCase(txtSearch.Text), "'", "''") & strS & "'  ORDER BY Pr_Name"
                    End If

                Else
                    If btnGeneral.Checked = True Then
                        strSQL = "Select Pr_Code,Pr_Name,Grp_Code,Grp_Name,Pr_OBalDr,Pr_OBalCr,Pr_Address,City_Name,City_Pin,Pr_Phone,Pr_Fax,Pr_Licence,Pr_GstNo,Pr_Cont,Pr_Mobile,Pr_Ps,Pr_Under,Pr_PanNo,Pr_AadharNo,Pr_Email,Pr_CamtDr,Pr_CAmtCr,Pr_system,Pr_SilverOpen,Pr_GoldOpen,Pr_SilverOpenK,Pr_GoldOpenK,Pr_OBalDrK,Pr_OBalCrK,TCSNotApply  FROM Party_Detail Where Pr_Name Like '" & strS & Replace(UCase(txtSearch.Text), "'", "''") & strS & "' And Grp_Code='" & Replace(FilterCode, "'", "''") & "' ORDER BY Pr_Name"
                    ElseIf btnTelephone.Checked = True Then
                        strSQL = "Select Pr_Code,Pr_Name,Grp_Code,Grp_Name,Pr_OBalDr,Pr_OBalCr,Pr_Address,City_Name,City_Pin,Pr_Phone,Pr_Fax,Pr_Licence,Pr_GstNo,Pr_Cont,Pr_Mobile,Pr_Ps,Pr_Under,Pr_PanNo,Pr_AadharNo,Pr_Email,Pr_CamtDr,Pr_CAmtCr,Pr_system,Pr_SilverOpen,Pr_GoldOpen,Pr_SilverOpenK,Pr_GoldOpenK,Pr_OBalDrK,Pr_OBalCrK,TCSNotApply  FROM Party_Detail Where Pr_Phone Like '" & strS & Replace(UCase(txtSearch.Text), "'", "''") & strS & "' And Grp_Code='" & Replace(FilterCode, "'", "''") & "'  ORDER BY Pr_Name"
                    ElseIf btnAddress.Checked = True Then
                        strSQL = "Select Pr_Code,Pr_Name,Grp_Code,Grp_Name,Pr_OBalDr,Pr_OBalCr,Pr_Address,City_Name,City_Pin,Pr_Phone,Pr_Fax,Pr_Licence,Pr_GstNo,Pr_Cont,Pr_Mobile,Pr_Ps,Pr_Under,Pr_PanNo,Pr_AadharNo,Pr_Email,Pr_CamtDr,Pr_CAmtCr,Pr_system,Pr_SilverOpen,Pr_GoldOpen,Pr_SilverOpenK,Pr_GoldOpenK,Pr_OBalDrK,Pr_OBalCrK,TCSNotApply  FROM Party_Detail Where Pr_Address Like '" & strS & Replace(UCase(txtSearch.Text), "'", "''") & strS & "' And Grp_Code='" & Replace(FilterCode, "'", "''") & "'  ORDER BY Pr_Name"
                    ElseIf btnCode.Checked = True Then
                        strSQL = "Select Pr_Code,Pr_Name,Grp_Code,Grp_Name,Pr_OBalDr,Pr_OBalCr,Pr_Address,City_Name,City_Pin,Pr_Phone,Pr_Fax,Pr_Licence,Pr_GstNo,Pr_Cont,Pr_Mobile,Pr_Ps,Pr_Under,Pr_PanNo,Pr_AadharNo,Pr_Email,Pr_CamtDr,Pr_CAmtCr,Pr_system,Pr_SilverOpen,Pr_GoldOpen,Pr_SilverOpenK,Pr_GoldOpenK,Pr_OBalDrK,Pr_OBalCrK,TCSNotApply  FROM Party_Detail Where Pr_Code Like '" & strS & Replace(UCase(txtSearch.Text), "'", "''") & strS & "' And Grp_Code='" & Replace(FilterCode, "'", "''") & "' ORDER BY Pr_Name"
                    End If
                End If


                ' The grid is reloaded from strSQL, and then the new current row is pushed to the
                ' text boxes.
                FillDataInGrid()
                GridToText()
            End If
        Catch ex As Exception
            ' Any failure in either mode is reported in a message box rather than thrown.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Focus goes briefly to the grid so the row move takes effect there, and then returns to the
    ''' search box so the user can keep typing.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Down Then
            Grid.Focus()
            MoveRow(1)
            GridToText()
            ' Putting the caret at the end with no selection means the next keystroke appends
            ' instead of replacing the text.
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

        ' Up and Down test KeyCode, so they also fire with Shift or Ctrl held. These keys test
        ' KeyData, so they fire only when no modifier is held.
        If e.KeyData = Keys.Back Then
            txtSearch.Focus()
            txtSearch.Select(txtSearch.Text.Length, 0)
        End If
        If e.KeyData = Keys.Delete Then
            ' Clearing the text raises TextChanged, which does nothing for empty text, so the grid
            ' keeps its rows and position.
            txtSearch.Text = ""
            txtSearch.Focus()
        End If

        ' Page Down and Page Up jump 13 rows. If fewer than 13 rows remain, MoveRow fails silently
        ' and the row stays put. GridToText is not called here.
        If e.KeyData = Keys.Next Then
            Grid.Focus()
            MoveRow(13)
            txtSearch.Select(txtSearch.Text.Length, 0)
            txtSearch.Focus()
        End If
        If e.KeyData = Keys.Prior Then
            Grid.Focus()
            MoveRow(-13)
            txtSearch.Select(txtSearch.Text.Length, 0)
            txtSearch.Focus()
        End If
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        ' Keys.Enter (13) and Keys.Escape (27) equal the character codes of carriage return and
        ' escape, so comparing them with Asc of the typed character works.
        If Asc(e.KeyChar) = Keys.Enter Then
            LCode = txtCode.Text
            LName = txtName.Text
            CorrectLedgerBalance(LCode)
            Me.Close()
        End If
        If Asc(e.KeyChar) = Keys.Escape Then
            ' Blank LCode and LName tell the caller that nothing was chosen.
            LCode = ""
            LName = ""
            Me.Close()
        End If
    End Sub

    Private Sub cmdSave_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.GotFocus
        Dim bColor As Control
        bColor = CType(sender, Control)
    End Sub

    Private Sub MouseEnterEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.MouseEnter, cmdPrevious.MouseEnter, cmdTop.MouseEnter, cmdBottom.MouseEnter, cmdAdd.MouseEnter, cmdDelete.MouseEnter, cmdExit.MouseEnter, cmdEdit.MouseEnter, cmdSave.MouseEnter, cmdRefresh.MouseEnter
        Dim Bclick As Control
        Bclick = CType(sender, Control)
    End Sub

    ''' <summary>
    ''' Selects the first row whose column 0 starts with mFirstParty. Column 0 text is upper-cased
    ''' but mFirstParty is not, so only an upper-case mFirstParty can match. Errors are ignored and
    ''' no scrolling is done.
    ''' </summary>
    Private Sub GetFirstParty()
        Dim i As Integer
        Dim mLen As Integer
        Dim cmt As CurrencyManager
        Dim str1 As String
        Dim Str2 As String


        Str2 = mFirstParty
        i = 0
        Try
            If mFirstParty <> "" Then
                mLen = Len(Str2)
                For i = 0 To Grid.RowCount - 1
                    str1 = UCase(Grid.Item(0, i).Value)
                    str1 = Strings.Left(str1, mLen)
                    If str1 = Str2 Then
                        cmt = DirectCast(Me.BindingContext(Me.Grid.DataSource), CurrencyManager)
                        cmt.Position = i
                        GridToText()
                        Exit Sub
                    End If
                Next
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Moves the current cell i rows down, or up when i is negative, in the same column. Nothing
    ''' happens when no cell is selected.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        Try
            If Grid.SelectedCells.Count > 0 Then
                Dim r As Integer = Grid.CurrentCell.RowIndex
                Dim c As Integer = Grid.CurrentCell.ColumnIndex

                Dim row As DataGridViewRow = Me.Grid.CurrentRow
                ' A target outside the rows makes Grid.Item throw, and the empty Catch leaves the
                ' current cell where it was. For example, row 95 of 100 with i = 13 stays on row
                ' 95.
                Grid.CurrentCell = Grid.Item(c, r + i)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Grid_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyDown
        ' GridToText runs on every key down, before the key is acted on, so it reflects the row
        ' current before any Enter move.
        GridToText()
        If e.KeyCode = Keys.Enter Then
            Dim iColCount As Integer = Grid.ColumnCount
            Dim iRowCount As Integer = Grid.RowCount

            Dim c As System.Windows.Forms.DataGridViewCell
            c = Grid.CurrentCell

            If c.ColumnIndex = iColCount - 1 Then
                ' On the last column of the last row, Enter moves nothing.
                If c.RowIndex < iRowCount - 1 Then
                    Grid.CurrentCell = Grid.Item(0, c.RowIndex + 1)
                End If
            Else
                Grid.CurrentCell = Grid.Item(c.ColumnIndex + 1, c.RowIndex)
            End If
            ' Handled stops the grid's own Enter move, so the cell moves only one step, to the
            ' next column or wrapping to column 0 of the next row. Grid_KeyPress then picks the
            ' account or goes on to the opening balance.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Double-click accepts the current party the same way Enter does in the search box.
    ''' </summary>
    Private Sub Grid_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Grid.DoubleClick
        LCode = txtCode.Text
        LName = txtName.Text
        CorrectLedgerBalance(LCode)
        Me.Close()
    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        GridToText()
    End Sub

    Private Sub Grid_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyUp
        GridToText()
    End Sub

    Private Sub Grid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Grid.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            ' ProcedureName decides whether grid Enter picks the party and closes the form, or
            ' moves the user on to the opening balance.
            If ProcedureName = "PHELP" Then
                LCode = txtCode.Text
                LName = txtName.Text
                CorrectLedgerBalance(LCode)
                Me.Close()
            Else
                txtObal.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A click may change the current row, so the text boxes are refreshed from it.
    ''' </summary>
    Private Sub Grid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid.Click
        Dim yval As Integer = Grid.CurrentCellAddress.Y
        Dim xval As Integer = Grid.CurrentCellAddress.X
        GridToText()
    End Sub
#End Region


End Class
