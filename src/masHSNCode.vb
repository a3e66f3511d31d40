' Maintains the HSNCodeList table through a read-only grid and four text boxes. FillDataInGrid
' loads the table into the grid, and a grid click copies the current row into the boxes. Save
' checks whether the code already exists, then updates or inserts that row and reloads the grid.
' Typing a code moves the grid to the first row whose code starts with the typed text. The Enter
' key steps focus through the boxes to Save. All database work goes through the shared CurrConn,
' CurrCmd and CurrDr, and the connection is opened when it is found closed.
Imports System.Data.OleDb


Public Class masHSNCode
    Dim ds As New DataSet
    Private WithEvents bnd As BindingSource
    Dim Flag, CurrentRows As Integer
    Dim xSystem As String

    Private Sub masHSNCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ScreenResOK = True Then
            Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        FillDataInGrid()

    End Sub

    Public Sub Center_Form()
        Dim ScreenWidth, ScreenHeight As Integer
        ScreenWidth = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' Only 85% of the working height is used for vertical centring. For example, a working
        ' height of 1000 gives 850, so a 400-high panel gets a top of (850-400)/2 = 225.
        ScreenHeight = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)
        Me.WindowState = FormWindowState.Maximized
        Panel1.Left = (ScreenWidth - Panel1.Width) / 2
        Panel1.Top = (ScreenHeight - Panel1.Height) / 2

    End Sub

    ''' <summary>
    ''' Builds a new DataSet and BindingSource on every call and replaces bnd. Anything that needs
    ''' the current binding should reach it through Grid.DataSource, not a saved reference.
    ''' </summary>
    Private Sub FillDataInGrid()
        Dim da As OleDbDataAdapter
        Dim ds As DataSet
        Dim cmd As OleDbCommandBuilder

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        da = New OleDbDataAdapter("Select HSNCode,UQC,HSNDescription,RateOfTax FROM HSNCodeList ORDER BY HSNCode", CurrConn)
        ds = New DataSet
        cmd = New OleDbCommandBuilder(da)
        ds.Clear()

        ' The schema is loaded before the rows, so the table carries the source's column types and
        ' key.
        da.FillSchema(ds, SchemaType.Source, "HSNCodeList")
        da.Fill(ds, "HSNCodeList")
        bnd = New BindingSource
        bnd.DataMember = "HSNCodeList"
        bnd.DataSource = ds
        Grid.DataSource = bnd

        Grid.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Grid.GridColor = Color.SkyBlue
        Grid.AllowUserToResizeRows = True
        Grid.DefaultCellStyle.SelectionForeColor = Color.White
        ' Cells holding DBNull are displayed as "NA" without changing the stored value.
        Grid.DefaultCellStyle.NullValue = "NA"

        ' The column indexes follow the order of the SELECT list above. Reordering that query
        ' would mislabel and resize the wrong columns.
        Grid.Columns(0).HeaderText = "HSN Code"
        Grid.Columns(1).HeaderText = "UQC"
        Grid.Columns(2).HeaderText = "Description"
        Grid.Columns(3).HeaderText = "TaxPer"

        Grid.Columns(0).Width = 100
        Grid.Columns(1).Width = 100
        Grid.Columns(2).Width = 200
        Grid.Columns(3).Width = 70
        Grid.ReadOnly = True
    End Sub
    Private Sub GridToText()
        Dim v_Row As Integer
        Try
            v_Row = Grid.CurrentRow.Index

            ' IIf evaluates both branches. DBNull cells become "-" for the code and UQC, "P" for
            ' the description and "0" for the tax rate.
            txtHSNCode.Text = IIf(Not IsDBNull(Grid.Item(0, v_Row).Value), Grid.Item(0, v_Row).Value, "-")
            txtUQC.Text = IIf(Not IsDBNull(Grid.Item(1, v_Row).Value), Grid.Item(1, v_Row).Value, "-")
            txtHSNDescription.Text = IIf(Not IsDBNull(Grid.Item(2, v_Row).Value), Grid.Item(2, v_Row).Value, "P")
            txtTaxPer.Text = IIf(Not IsDBNull(Grid.Item(3, v_Row).Value), Grid.Item(3, v_Row).Value, "0")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Grid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid.Click
        Dim v_Row As Integer
        Dim v_Column As Integer

        v_Column = Grid.CurrentCellAddress.Y
        v_Row = Grid.CurrentCellAddress.X
        GridToText()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        txtHSNCode.Clear()
        txtHSNDescription.Clear()
        txtUQC.Clear()
        txtTaxPer.Clear()
        txtHSNCode.Focus()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Eight matches the box's MaxLength; an empty or blank code is rejected as well.
        If Len(txtHSNCode.Text) > 8 OrElse Trim(txtHSNCode.Text) = "" Then
            MsgBox("Wrong HSN Code. Correct it! ")
            txtHSNCode.Focus()
        Else
            Try
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                CurrCmd = New OleDbCommand("Select HSNCode FROM HSNCodeList WHERE HSNCode=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", txtHSNCode.Text)
                CurrDr = CurrCmd.ExecuteReader
                ' Whether the code already exists decides between UPDATE and INSERT. The reader is
                ' closed in both branches before the next command runs on the same connection.
                If CurrDr.HasRows Then
                    If CurrDr.IsClosed = False Then CurrDr.Close()
                    ' OleDb binds "?" markers by position, so the parameters must be added in
                    ' exactly this order; the final one is the key in the WHERE clause.
                    CurrCmd = New OleDbCommand("UPDATE HSNCodeList SET HSNCode=?,HSNDescription=?,UQC=?,RateOfTax=? WHERE HSNCode=?", CurrConn)
                    CurrCmd.Parameters.AddWithValue("?", txtHSNCode.Text)
                    CurrCmd.Parameters.AddWithValue("?", txtHSNDescription.Text)
                    CurrCmd.Parameters.AddWithValue("?", txtUQC.Text)
                    ' Val reads the leading number and ignores the rest, so "12.5%" is stored as
                    ' 12.5 and non-numeric text is stored as 0.
                    CurrCmd.Parameters.AddWithValue("?", Val(txtTaxPer.Text))
                    CurrCmd.Parameters.AddWithValue("?", txtHSNCode.Text)
                    CurrCmd.ExecuteNonQuery()
                    MessageBox.Show("Record Update.")
                Else
                    If CurrDr.IsClosed = False Then CurrDr.Close()
                    CurrCmd = New OleDbCommand("INSERT INTO HSNCodeList (HSNCode,HSNDescription,UQC,RateOfTax) VALUES(?,?,?,?)", CurrConn)
                    CurrCmd.Parameters.AddWithValue("?", txtHSNCode.Text)
                    CurrCmd.Parameters.AddWithValue("?", txtHSNDescription.Text)
                    CurrCmd.Parameters.AddWithValue("?", txtUQC.Text)
                    CurrCmd.Parameters.AddWithValue("?", Val(txtTaxPer.Text))
                    CurrCmd.ExecuteNonQuery()
                    MessageBox.Show("Record Save.")
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            ' The grid is reloaded even when the save failed, so it always shows what the table
            ' holds.
            FillDataInGrid()
        End If
    End Sub

    Private Sub txtHSNCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHSNCode.TextChanged

        Dim me_compare, me_typed As String
        Dim CTR, me_cmp_len As Integer
        Dim CurrencyMgr As CurrencyManager
        me_typed = UCase(Trim(txtHSNCode.Text))
        Try

            ' Matching is by prefix. Typing "08" compares the first two characters of each code,
            ' and the first match in HSNCode order becomes the current row. Moving the position
            ' does not raise Grid.Click, so the boxes are not overwritten while typing.
            If txtHSNCode.Text <> "" Then
                me_cmp_len = Len(me_typed)
                For CTR = 0 To Grid.RowCount - 1
                    me_compare = UCase(Grid.Item(0, CTR).Value)
                    me_compare = Microsoft.VisualBasic.Left(me_compare, me_cmp_len)
                    If me_compare = me_typed Then
                        CurrencyMgr = CType(Me.BindingContext.Item(Me.Grid.DataSource), CurrencyManager)
                        CurrencyMgr.Position = CTR
                        Exit For
                    End If
                Next CTR
            Else
                Exit Sub
            End If
        Catch ex As Exception
            ' Errors while scanning, such as a null code cell, end the search without moving the
            ' grid.
            Exit Sub
        End Try
    End Sub

    Private Sub txtHSNCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHSNCode.KeyPress
        ' Enter (13) moves focus to the next box, and Escape (27) closes the form from this box
        ' only.
        If e.KeyChar = Chr(13) Then
            txtHSNDescription.Focus()
        End If
        If e.KeyChar = Chr(27) Then
            Me.Close()
        End If
    End Sub

    Private Sub txtHSNDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHSNDescription.KeyPress
        If e.KeyChar = Chr(13) Then
            txtUQC.Focus()
        End If
        ' In the later boxes Escape just keeps focus where it is.
        If e.KeyChar = Chr(27) Then
            txtHSNDescription.Focus()
        End If
    End Sub

    Private Sub txtUQC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUQC.KeyPress
        If e.KeyChar = Chr(13) Then
            txtTaxPer.Focus()
        End If
        If e.KeyChar = Chr(27) Then
            txtUQC.Focus()
        End If
    End Sub

    Private Sub txtTaxPer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTaxPer.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter in the last box hands focus to Save, so the whole record can be entered from
            ' the keyboard.
            cmdSave.Focus()
        End If
        If e.KeyChar = Chr(27) Then
            txtTaxPer.Focus()
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
End Class
