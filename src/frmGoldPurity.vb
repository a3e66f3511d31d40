' Keeps the Karat_Mas table of karat names and purity percentages, shown in a read-only grid and
' edited through two text boxes. On load the form either maximizes with its panel centered or
' switches to auto-size with scrolling, then fills the grid sorted by karat, highest first.
' Clicking a row copies its two values into the text boxes, and Enter moves focus from karat to
' purity to Save. Save looks up the karat value, updates the row if found or inserts one
' otherwise, then reloads the grid.
Imports System.Data.OleDb
Public Class frmGoldPurity
    Dim ds As New DataSet

    Private Sub frmGoldPurity_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ScreenResOK Then
            Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If

        Call FillDataInGrid()
    End Sub

    Sub Center_Form()
        Dim w As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' Leaves a tenth of the working height unused: a 1000-pixel working area gives h = 900, so
        ' a 500-pixel panel gets Top = 200.
        Dim h As Integer = Screen.PrimaryScreen.WorkingArea.Size.Height - Screen.PrimaryScreen.WorkingArea.Size.Height * 0.1

        Me.WindowState = FormWindowState.Maximized
        ' The Double result is converted to Integer on assignment, so 1366 wide with a 600-pixel
        ' panel gives Left = 383.
        Me.Panel1.Left = (w - Me.Panel1.Width) / 2
        Me.Panel1.Top = (h - Me.Panel1.Height) / 2
    End Sub

    Private Sub FillDataInGrid()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Dim da As New OleDb.OleDbDataAdapter("Select Karat_Name,Purity_Per FROM Karat_Mas ORDER BY [Karat_Name]Desc ", CurrConn)
        Dim ds As New DataSet()
        Dim builder As New OleDb.OleDbCommandBuilder(da)
        ds.Clear()
        ' FillSchema loads the column and key information before Fill, so the table carries the
        ' source's constraints.
        da.FillSchema(ds, SchemaType.Source, "Karat_Mas")
        da.Fill(ds, "Karat_Mas")
        bnd = New BindingSource
        bnd.DataMember = "Karat_Mas"
        bnd.DataSource = ds

        ' Columns(0) and Columns(1) below follow the SELECT order, Karat_Name then Purity_Per.
        Grid.DataSource = bnd
        Grid.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Grid.GridColor = Color.SkyBlue
        Grid.AllowUserToResizeRows = True
        Grid.DefaultCellStyle.SelectionForeColor = Color.White
        ' Database nulls are displayed as "NA" rather than blank.
        Grid.DefaultCellStyle.NullValue = "NA"

        Grid.Columns(0).HeaderText = "Karat"
        Grid.Columns(1).HeaderText = "Purity"
        Grid.Columns(0).Width = 70
        Grid.Columns(1).Width = 90
        Grid.ReadOnly = True

    End Sub
    Private Sub GridToText()
        ' Any exception, for example when there is no current row, leaves the text boxes as they
        ' were.
        Try
            Dim rowindex As Integer
            rowindex = Grid.CurrentRow.Index

            txtKarat.Text = Grid.Item(0, rowindex).Value
            txtPurity.Text = Grid.Item(1, rowindex).Value

        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtKarat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKarat.KeyPress
        If e.KeyChar = Chr(13) Then
            txtPurity.Focus()
        End If

    End Sub

    Private Sub txtPurity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPurity.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdSave.Focus()
        End If
    End Sub


    Private Sub Grid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid.Click
        Call GridToText()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        txtKarat.Clear()
        txtPurity.Clear()
        txtKarat.Focus()

    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("Select Karat_Name FROM Karat_Mas WHERE Karat_Name=?", CurrConn)
            ' Val reads the leading number from the text, so "18K" becomes 18 and an empty box
            ' becomes 0.
            CurrCmd.Parameters.AddWithValue("@Karat", Val(txtKarat.Text))
            CurrDr = CurrCmd.ExecuteReader()
            If Not CurrDr.IsClosed Then CurrDr.Close()
            CurrDr = CurrCmd.ExecuteReader()

            ' Whether the karat already has a row decides between UPDATE and INSERT.
            If CurrDr.HasRows Then
                ' The reader is closed before the next command runs on the same connection.
                If Not CurrDr.IsClosed Then CurrDr.Close()
                CurrCmd = New OleDbCommand("UPDATE Karat_Mas SET Karat_Name=?,Purity_Per=? WHERE Karat_Name=? ", CurrConn)
                ' OleDb binds parameters by position, not by name, so these three must stay in the
                ' order of the ? marks.
                CurrCmd.Parameters.AddWithValue("@Karat", Val(txtKarat.Text))
                CurrCmd.Parameters.AddWithValue("@Purity", Val(txtPurity.Text))
                CurrCmd.Parameters.AddWithValue("@OldKarat", Val(txtKarat.Text))
                CurrCmd.ExecuteNonQuery()
                MessageBox.Show("Record Updated.")
            Else
                If Not CurrDr.IsClosed Then CurrDr.Close()
                CurrCmd = New OleDbCommand("INSERT INTO Karat_Mas (Karat_Name,Purity_Per) VALUES (?,?)", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Karat", Val(txtKarat.Text))
                CurrCmd.Parameters.AddWithValue("@Purity", Val(txtPurity.Text))
                CurrCmd.ExecuteNonQuery()
                MessageBox.Show("Record Saved.")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Runs after the Try block, so the grid is reloaded even when the save failed.
        FillDataInGrid()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Replaced with a new BindingSource each time FillDataInGrid runs.
    ''' </summary>
    Private WithEvents bnd As BindingSource

End Class
