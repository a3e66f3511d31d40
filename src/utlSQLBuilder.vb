Imports System.Data.OleDb
Imports System.Math
''' <summary>
''' Lets a user run SQL typed into TextBox1 against the shared connection in MainModule, once a
''' passcode entered in txtPass reveals the query panel. Statements whose first six characters read
''' SELECT are loaded into a DataSet and shown in Grid through a BindingSource. Any other statement
''' is run through a command reader that is closed right away. Grid paints a row number in each row
''' header.
''' </summary>
Public Class utlSQLBuilder
    Dim TrimName As String
    Private WithEvents bnd As BindingSource
    Dim cn As OleDb.OleDbConnection
    Dim FileName As String
    Private Sub FrmSQLStatement_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' When ScreenResOK is false, Panel1 is not centred and the form sizes itself to its
        ' contents and scrolls instead.
        If ScreenResOK Then
            Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = AutoSizeMode.GrowAndShrink
        End If

        ' Focus starts on the passcode box, because Panel2 is only made visible once the passcode
        ' matches.
        txtPass.Focus()
    End Sub
    Sub Center_Form()
        Dim FormWidth As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' The bottom 18% of the working area is left out, so a working height of 1000 gives 820,
        ' and a 420-high panel then gets Top = 200.
        Dim FormHeight As Integer = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.18)

        Me.WindowState = FormWindowState.Maximized

        Me.Panel1.Left = (FormWidth - Me.Panel1.Width) / 2
        Me.Panel1.Top = (FormHeight - Me.Panel1.Height) / 2
    End Sub
    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub cmdExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExecute.Click
        Try
            ' The shared connection is opened only when closed and is left open after this handler
            ' finishes.
            If MainModule.CurrConn.State = ConnectionState.Closed Then
                MainModule.CurrConn.Open()
            End If
            If TextBox1.Text <> "" Then
                ' Min keeps Substring in range for short text: "SEL" is compared whole. Text with
                ' leading spaces never matches SELECT and goes through the reader branch.
                TrimName = TextBox1.Text.Substring(0, Min(6, TextBox1.Text.Length))
                If UCase(TrimName) = "SELECT" Then
                    Dim ds As New DataSet()

                    Dim da As OleDbDataAdapter
                    da = New OleDbDataAdapter(TextBox1.Text, MainModule.CurrConn)

                    Dim cb As OleDbCommandBuilder
                    cb = New OleDbCommandBuilder(da)
                    cb = New OleDbCommandBuilder(da)

                    ds.Clear()
                    ' The table is always named Item_Detail, whatever the query, and DataMember
                    ' must use that same name.
                    da.Fill(ds, "Item_Detail")


                    bnd = New BindingSource()
                    bnd.DataMember = "Item_Detail"
                    bnd.DataSource = ds
                    Grid.DataSource = bnd
                Else

                    MainModule.CurrCmd = New OleDbCommand(TextBox1.Text, MainModule.CurrConn)
                    ' The reader is closed at once so the shared connection can take the next
                    ' command.
                    MainModule.CurrDr = MainModule.CurrCmd.ExecuteReader()
                    MainModule.CurrDr.Close()
                End If
                MsgBox("Query Executed Sucessfully")
            Else
                MsgBox("No Query Executed! Because No Statement in Textbox")
            End If
        Catch ex As Exception
            ' On any error the message is shown and the success box is skipped.
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

    End Sub

    Private Sub txtPass_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPass.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Chr(13) is the Enter key.
            If txtPass.Text = "AC" Then
                Panel2.Visible = True
                TextBox1.Focus()
            End If
        End If
    End Sub

    Private Sub txtPass_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPass.Leave
        If txtPass.Text = "AC" Then
            Panel2.Visible = True
            TextBox1.Focus()
        Else
            ' A wrong passcode hides the query panel again and returns focus to the passcode box.
            Panel2.Visible = False
            txtPass.Focus()
        End If
    End Sub
    Private Sub CheckString()
        Dim tempstr As String = UCase(TextBox1.Text)
        Dim firstFrom As Integer = tempstr.IndexOf("FROM")
        firstFrom = firstFrom + 4
    End Sub

    Private Sub Grid_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles Grid.RowPostPaint

        Dim strRowNumber As String = (e.RowIndex + 1).ToString()
        Dim size As SizeF = e.Graphics.MeasureString(strRowNumber, Me.Font)
        ' The header only ever widens. If "100" measures 21 pixels wide, the header becomes at
        ' least 41.
        If Grid.RowHeadersWidth < Convert.ToInt32((size.Width + 20)) Then
            Grid.RowHeadersWidth = Convert.ToInt32((size.Width + 20))
        End If
        Dim b As Brush = SystemBrushes.ControlText
        ' The number is drawn 15 pixels in from the row's left edge and centred vertically in the
        ' row.
        e.Graphics.DrawString(strRowNumber, Me.Font, b, e.RowBounds.Location.X + 15, e.RowBounds.Location.Y + ((e.RowBounds.Height - size.Height) / 2))
    End Sub
End Class
