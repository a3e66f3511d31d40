' Maintains a table of gold-to-alloy mixing amounts per karat through a grid and three text boxes.
' FillDataInGrid reloads Mixing_Mas into a read-only grid, and clicking a row copies its values
' into the text boxes through GridToText. Enter moves focus from Karat to Gold to Alloy and then
' to Save. cmdSave_Click updates the row with the typed karat or inserts one, computes Total, then
' reloads the grid.
Imports System.Data.OleDb
Public Class frmGoldMixing
    Dim ds As New DataSet
    Private WithEvents bnd As BindingSource

    Private Sub frmGoldMixing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ScreenResOK = True Then
            Call Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = AutoSizeMode.GrowAndShrink
        End If
        Call FillDataInGrid()
    End Sub
    Sub Center_Form()

        Dim W, H As Integer
        W = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' The usable height is cut by 10%, so a 1000-pixel working area gives H = 900.
        H = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.1)


        Me.WindowState = FormWindowState.Maximized
        ' Integer assignment rounds the division, e.g. (1366 - 800) / 2 = 283.
        Me.Panel1.Left = (W - Panel1.Width) / 2
        Me.Panel1.Top = (H - Panel1.Height) / 2
    End Sub
    Private Sub FillDataInGrid()
        ' The shared connection is opened only when closed, so repeated reloads reuse it.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' ''Create a dataadapter
        Dim da As New OleDbDataAdapter("Select Karat,GoldGm,AlloyGm,Total FROM Mixing_Mas ORDER BY [Karat]Desc ", CurrConn)
        ' This local DataSet hides the class field, so each reload builds a fresh DataSet.
        Dim ds As New DataSet
        Dim cb As OleDbCommandBuilder
        ' ''        ' ''Create a commandbuilder

        cb = New OleDbCommandBuilder(da)
        ' ''        ' ''Clear any previous data 
        ds.Clear()
        ' ''        ' ''Fill the dataset with data
        da.FillSchema(ds, SchemaType.Source, "Mixing_Mas")

        ' FillSchema runs first so the table gets the source column types and key information
        ' before rows arrive.
        da.Fill(ds, "Mixing_Mas")
        ' A new BindingSource replaces the previous one on every reload, dropping the old binding.
        bnd = New BindingSource()
        bnd.DataMember = "Mixing_Mas"
        bnd.DataSource = ds
        ' ''        ' ''Set the binding source as the datasource for the datagrid
        Grid.DataSource = bnd
        Grid.DefaultCellStyle.WrapMode = DataGridViewTriState.True

        Grid.GridColor = Color.SkyBlue
        Grid.AllowUserToResizeRows = True
        Grid.DefaultCellStyle.SelectionForeColor = Color.White

        Grid.DefaultCellStyle.NullValue = "NA"
        ' Column indexes follow the SELECT order: Karat, GoldGm, AlloyGm, Total.
        Grid.Columns(0).HeaderText = "Karat"
        Grid.Columns(1).HeaderText = "Gold Weight"
        Grid.Columns(2).HeaderText = "Alloy Weight"
        Grid.Columns(3).HeaderText = "Total"
        Grid.Columns(0).Width = 70
        Grid.Columns(1).Width = 90
        Grid.Columns(2).Width = 90
        Grid.Columns(3).Width = 90
        ' The grid is read-only, so changes go only through the text boxes and Save.
        Grid.ReadOnly = True
    End Sub
    Private Sub GridToText()
        Try
            Dim rNo As Integer
            ' With no current row this throws, and the empty Catch leaves the text boxes
            ' unchanged.
            rNo = Grid.CurrentRow.Index
            txtKarat.Text = Grid(0, rNo).Value
            txtGoldWt.Text = Convert.ToString(Grid(1, rNo).Value)
            txtAlloyWt.Text = Convert.ToString(Grid(2, rNo).Value)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Grid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid.Click
        Call GridToText()
    End Sub

    Private Sub txtKarat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKarat.KeyPress
        ' Chr(13) is Enter, which moves focus to the next field instead of inserting text.
        If e.KeyChar = Chr(13) Then
            txtGoldWt.Focus()
        End If
    End Sub

    Private Sub txtGoldWt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGoldWt.KeyPress
        If e.KeyChar = Chr(13) Then
            txtAlloyWt.Focus()
        End If
    End Sub

    Private Sub txtAlloyWt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAlloyWt.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdSave.Focus()
        End If
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        txtKarat.Focus()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try

            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

            ' Karat acts as the row key: a match means update, no match means insert.
            CurrCmd = New OleDbCommand("Select Karat FROM Mixing_Mas WHERE Karat=?", CurrConn)
            ' Val parses the leading number and yields 0 for non-numeric text, so "18k" becomes
            ' 18.
            CurrCmd.Parameters.AddWithValue("@Karat", Val(txtKarat.Text))
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.IsClosed = False Then CurrDr.Close()

            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows = True Then
                If CurrDr.IsClosed = False Then CurrDr.Close()

                ' The WHERE uses the typed karat, so typing a different karat adds a new row
                ' rather than renaming the selected one.
                CurrCmd = New OleDbCommand("UPDATE Mixing_Mas SET Karat=?,GoldGm=?,AlloyGm=?,Total=? WHERE Karat=? ", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Karat", Val(txtKarat.Text))
                CurrCmd.Parameters.AddWithValue("@GoldGm", Val(txtGoldWt.Text))
                CurrCmd.Parameters.AddWithValue("@AlloyGm", Val(txtAlloyWt.Text))
                ' Total is Gold plus Alloy, e.g. 10.5 + 2 gives 12.5.
                CurrCmd.Parameters.AddWithValue("@Total", Val(txtGoldWt.Text) + Val(txtAlloyWt.Text))
                ' OLE DB binds ? markers by position, so this fifth parameter fills the WHERE
                ' clause whatever its name.
                CurrCmd.Parameters.AddWithValue("@OldKarat", Val(txtKarat.Text))
                CurrCmd.ExecuteNonQuery()
                MessageBox.Show("Record Updated.")
            Else
                If CurrDr.IsClosed = False Then CurrDr.Close()
                CurrCmd = New OleDbCommand("INSERT INTO Mixing_Mas (Karat,GoldGm,AlloyGm,Total) VALUES (?,?,?,?)", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Karat", Val(txtKarat.Text))
                CurrCmd.Parameters.AddWithValue("@GoldGm", Val(txtGoldWt.Text))
                CurrCmd.Parameters.AddWithValue("@AlloyGm", Val(txtAlloyWt.Text))
                CurrCmd.Parameters.AddWithValue("@Total", Val(txtGoldWt.Text) + Val(txtAlloyWt.Text))
                CurrCmd.ExecuteNonQuery()
                MessageBox.Show("Record Saved.")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' The grid reloads after both success and error, so it always shows the table's current
        ' contents.
        Call FillDataInGrid()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
End Class
