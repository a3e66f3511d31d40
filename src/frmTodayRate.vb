' Maintains a table of daily gold and silver rates. The form loads every DailyRatesMas row into a
' read-only grid, newest date first, and lets the user key in a date and four rate values. The
' date box and the date picker are kept in step, Enter moves focus along the entry boxes, and
' clicking a grid row copies that row back into the boxes. Saving looks up the chosen date, then
' either updates that row or inserts a new one, and finally reloads the grid from the database.
Imports System.Data.OleDb
Public Class frmTodayRate
    Dim ds As New DataSet
    Private WithEvents bnd As BindingSource

    Private Sub frmTodayRate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When ScreenResOK is true, the form is maximized and its panel is centred. Otherwise the
        ' form scrolls and sizes itself to its contents.
        If True = ScreenResOK Then
            Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If

        ' Starts the box at today's date as day/month/year. Because that text is ten characters
        ' long, its TextChanged handler also sets the picker.
        txtDate.Text = Format(Date.Now.Date, "dd/MM/yyyy")
        FillDataInGrid()
    End Sub

    Sub Center_Form()
        Dim xWid As Integer
        Dim xHt As Integer

        xWid = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' Uses 90 percent of the working-area height. On a 1000-pixel-high area, the panel is
        ' centred within 900 pixels, so it sits a little above true centre.
        xHt = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.1)

        Me.WindowState = FormWindowState.Maximized

        ' Assigning the Double quotient to an Integer rounds it, so (1280 - 801) / 2 = 239.5
        ' becomes 240.
        Me.Panel1.Left = (xWid - Me.Panel1.Width) / 2
        Me.Panel1.Top = (xHt - Me.Panel1.Height) / 2
    End Sub

    Private Sub FillDataInGrid()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Ordering by date descending puts the most recent day at the top of the grid.
        Dim da As OleDbDataAdapter = New OleDbDataAdapter("Select * FROM DailyRatesMas ORDER BY [Today_Date]Desc ", CurrConn)
        Dim ds As New DataSet
        Dim cb As OleDbCommandBuilder = New OleDbCommandBuilder(da)
        ds.Clear()
        ' Loading the schema first gives the table its source columns and key before the rows are
        ' filled in.
        da.FillSchema(ds, SchemaType.Source, "DailyRatesMas")
        da.Fill(ds, "DailyRatesMas")

        bnd = New BindingSource()
        bnd.DataMember = "DailyRatesMas"
        bnd.DataSource = ds
        Grid.DataSource = bnd
        Grid.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Grid.GridColor = Color.SkyBlue
        Grid.AllowUserToResizeRows = True
        Grid.DefaultCellStyle.SelectionForeColor = Color.White
        Grid.DefaultCellStyle.NullValue = "NA"

        ' Headers and widths are set by position. They assume the first five columns are
        ' Today_Date, Today_GoldRate, GoldGm, Today_SilverRate and SilverGm, the same order
        ' CheckNSaveData writes.
        Grid.Columns(0).HeaderText = "Date"
        Grid.Columns(1).HeaderText = "Gold Rate"
        Grid.Columns(2).HeaderText = "per "
        Grid.Columns(3).HeaderText = "Silver Rate"
        Grid.Columns(4).HeaderText = "per "
        Grid.Columns(0).Width = 80
        Grid.Columns(1).Width = 100
        Grid.Columns(2).Width = 80
        Grid.Columns(3).Width = 100
        Grid.Columns(4).Width = 80
        ' Changes go through the text boxes and CheckNSaveData, not through the grid cells.
        Grid.ReadOnly = True

    End Sub

    Private Sub dtpDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate.ValueChanged
        txtDate.Text = Format(dtpDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub txtDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDate.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' ConvertDate leaves reformatted text in ReturnDate and a value in xValidDate. The
            ' picker moves only when that value is a date; otherwise focus stays on the box.
            ConvertDate(txtDate.Text)
            txtDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtDate.Focus()
                Exit Sub
            End If
            txtGoldRate.Focus()
        End If
    End Sub

    Private Sub txtDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.TextChanged
        ' Parsing waits for a full ten-character dd/MM/yyyy entry. If CDate or the picker
        ' assignment throws, the box is cleared for re-entry.
        If Len(txtDate.Text) = 10 Then
            Try
                ConvertDate(txtDate.Text)
                txtDate.Text = ReturnDate
                dtpDate.Value = CDate(xValidDate)

            Catch ex As Exception
                MsgBox("Wrong Date Format")
                txtDate.Clear()
                txtDate.Focus()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Enter walks focus from gold rate to gold quantity, then silver rate, then silver quantity.
    ''' Enter on the last box saves.
    ''' </summary>
    Private Sub txtGoldRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGoldRate.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtGoldGm.Focus()
        End If
    End Sub

    Private Sub txtGoldGm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGoldGm.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtSilverRate.Focus()
        End If
    End Sub

    Private Sub txtSilverRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSilverRate.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtSilverGm.Focus()
        End If
    End Sub

    Private Sub txtSilverGm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSilverGm.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            CheckNSaveData()
        End If
    End Sub


    Private Sub GridToText()

        Try
            Dim xDate As String
            Dim iRow As Integer

            ' An exception, such as no current row or a cell that is not a date, ends the copy
            ' silently and leaves any boxes not yet reached unchanged.
            iRow = Grid.CurrentRow.Index
            xDate = Grid(0, iRow).Value
            ' Writing ten characters into the date box fires its TextChanged handler, which moves
            ' the picker, so a later save targets this row's date.
            txtDate.Text = Format(DateValue(xDate), "dd/MM/yyyy")

            txtGoldRate.Text = Convert.ToString(Grid(1, iRow).Value)
            txtGoldGm.Text = Convert.ToString(Grid(2, iRow).Value)

            txtSilverRate.Text = Convert.ToString(Grid(3, iRow).Value)
            txtSilverGm.Text = Convert.ToString(Grid(4, iRow).Value)


        Catch ex As Exception

        End Try
    End Sub

    Private Sub Grid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid.Click
        GridToText()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        CheckNSaveData()
    End Sub

    Private Sub CheckNSaveData()
        Dim sTDate As String
        Dim sTDate1 As String
        ' The date literal depends on DatabaseType. SQL and SQLEXPRESS get a quoted month/day/year
        ' string; other types get the date wrapped in DateValue. Both branches use the picker's
        ' date without its time.
        sTDate = dtpDate.Value.Date
        If DatabaseType = "SQL" Or DatabaseType = "SQLEXPRESS" Then
            sTDate = Format(dtpDate.Value.Date, "MM/dd/yyyy")
            sTDate1 = "'" & sTDate & "'"
        Else
            sTDate = DateValue(dtpDate.Value)
            sTDate1 = "DateValue('" & sTDate & "')"
        End If

        Try
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("Select Today_Date FROM DailyRatesMas WHERE Today_Date=" & sTDate1 & " ", CurrConn)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.IsClosed = False Then CurrDr.Close()
            CurrDr = CurrCmd.ExecuteReader

            ' HasRows shows whether the date is already stored. If it is, that row is updated; if
            ' not, a new row is inserted, so this form keeps one row per date.
            If CurrDr.HasRows Then
                'UPDATE
                If CurrDr.IsClosed = False Then CurrDr.Close()
                ' Val reads the leading number of each box and gives 0 for empty or non-numeric
                ' text; for example, "12abc" gives 12.
                CurrCmd = New OleDbCommand("UPDATE DailyRatesMas SET Today_Date='" & sTDate & "',Today_GoldRate=" & Val(txtGoldRate.Text) & ",GoldGm=" & Val(txtGoldGm.Text) & ",Today_SilverRate=" & Val(txtSilverRate.Text) & ",SilverGm=" & Val(txtSilverGm.Text) & " WHERE Today_Date=" & sTDate1 & " ", CurrConn)
                CurrCmd.ExecuteNonQuery()
                MessageBox.Show("Record Updated.")
            Else
                If CurrDr.IsClosed = False Then CurrDr.Close()
                'INSERT
                CurrCmd = New OleDbCommand("INSERT INTO DailyRatesMas (Today_Date,Today_GoldRate,GoldGm,Today_SilverRate,SilverGm) VALUES ('" & sTDate & "'," & Val(txtGoldRate.Text) & "," & Val(txtGoldGm.Text) & "," & Val(txtSilverRate.Text) & "," & Val(txtSilverGm.Text) & ")", CurrConn)
                CurrCmd.ExecuteNonQuery()
                MessageBox.Show("Record Saved.")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


        ' Reloads whether or not the save succeeded, so the grid shows what the table now holds.
        FillDataInGrid()

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        CheckNSaveData()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Add, Save, Edit and Enter on the last box all call CheckNSaveData, which decides between
        ' insert and update by itself.
        CheckNSaveData()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click


    End Sub

End Class
