Imports System.Data.OleDb

Public Class LoginForm

    ''' <summary>
    ''' Row count of USER_LOGIN, set during load; it decides whether the user list is filled, and
    ''' stays 0 when the count comes back null.
    ''' </summary>
    Dim totRecs As Integer


    ''' <summary>
    ''' Set True only after a successful check in cmdOk_Click; the steps that open the main form at
    ''' the end of that method depend on it.
    ''' </summary>
    Dim LoggedIn As Boolean '-- To Check Whether Loggedin or not

    ''' <summary>
    ''' LCType code that asks GetLocaleInfo for the short date pattern.
    ''' </summary>
    Private Const LOCALE_SSHORTDATE As Int32 = 31

    ''' <summary>
    ''' Windows API call that copies one locale setting as text into the caller's buffer, up to
    ''' cchData characters.
    ''' </summary>
    Private Declare Function GetLocaleInfo _
        Lib "kernel32" _
        Alias "GetLocaleInfoA" ( _
        ByVal Locale As Long, _
        ByVal LCType As Long, _
        ByVal lpLCData As String, _
        ByVal cchData As Long _
        ) As Long

    ''' <summary>
    ''' Windows API call that returns the current user's default locale identifier, for use as the
    ''' Locale argument above.
    ''' </summary>
    Private Declare Function GetUserDefaultLCID _
        Lib "kernel32" () As Long

    ''' <summary>
    ''' Opens the shared connection, stamps the program's version into Paramfile, then fills the
    ''' user list. If the connection cannot open, the form shows the error and nothing else loads.
    ''' </summary>
    Private Sub LoginForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '*----------------------------------
        '* Purpose of this function is to
        '* check whether data exists or not
        '* Login form loads with available
        '* user names for selection
        '*----------------------------------
        Dim strVerNo As String

        ReOpenConnection()
        strVerNo = "10.01G"
        Try
            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Try
            ' Adds the VerNo column for older databases. Any error, such as the column already
            ' existing, is swallowed so loading goes on.
            CurrCmd = New OleDbCommand("Alter Table Paramfile Add VerNo VarChar(10)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' OleDb binds each ? by position in the order parameters are added; the names given are
        ' ignored.
        CurrCmd = New OleDbCommand("SELECT VerNo FROM Paramfile WHERE Company_Code=? ", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Company_Code", CompCode)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            Dim strDbVerNo As String = CurrDr.Item("VerNo").ToString
            CurrDr.Close()
            ' The row is rewritten only when the stored version differs. If no Paramfile row
            ' exists for CompCode, nothing is written.
            If strVerNo <> strDbVerNo Then
                If CurrConn.State = ConnectionState.Closed Then
                    CurrConn.Open()
                End If
                CurrCmd = New OleDbCommand("UPDATE Paramfile SET VerNo=? WHERE Company_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("@VerNo", strVerNo)
                CurrCmd.Parameters.AddWithValue("@Company_Code", CompCode)
                CurrCmd.ExecuteNonQuery()
            End If
        End If
        ' Closes the reader left open when no row came back. Each new reader needs the previous
        ' one on this connection closed first.
        If Not CurrDr.IsClosed Then CurrDr.Close()
        cboUser.Items.Clear()

        Try
            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If
            CurrCmd = New OleDbCommand("SELECT COUNT(*) As ID FROM USER_LOGIN ", CurrConn)
            CurrDr = CurrCmd.ExecuteReader
            CurrDr.Read()
            ' A null count becomes 0. For example, with three users totRecs is 3 and the list is
            ' filled.
            totRecs = IIf(IsDBNull(CurrDr.Item("ID")) = False, CurrDr.Item("ID"), 0)
            CurrDr.Close()
            If totRecs > 0 Then
                Dim Da As New OleDbDataAdapter("Select * FROM USER_LOGIN Order By User_Name", CurrConn)
                Dim Ds As New DataSet
                Da.Fill(Ds, "USER_LOGIN")
                ' The combo box binds to the sorted view and shows User_Name. With no users it
                ' stays empty after the Clear above.
                cboUser.DataSource = Ds.Tables("User_Login").DefaultView
                cboUser.DisplayMember = "User_Name"
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message & " Error Selecting Database.")
            ' On a database error, the form for locating the database is shown while the login
            ' form stays open.
            frmLocate.Show()
        End Try

    End Sub

    Private Sub cboUser_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboUser.KeyPress
        '*----------------------------------
        '* by pressing enter moves the cursor
        '* to password
        '*----------------------------------
        If e.KeyChar = Chr(13) Then
            txtPass.Focus()
        End If
    End Sub

    Private Sub txtPass_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPass.KeyPress
        '*----------------------------------
        '* When enter is pressed in password
        '* Statement simulates the click event 
        '*----------------------------------
        If e.KeyChar = Chr(13) Then
            ' Enter in the password box runs the same checks as clicking OK.
            cmdOk_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it is not tied to an event here. It starts the web
    ''' address through the shell, which opens the default browser.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start("http://www.vendor.example")
    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("http://www.vendor.example")
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        '*----------------------------------
        '* cmdOk.enabled = true while clicked
        '* check for user name and password
        '* if not found cursor moves to
        '* password
        '*----------------------------------
        LoggedIn = False
        ' An empty user or password only moves focus. LoggedIn stays False, so nothing else
        ' happens.
        If cboUser.Text = "" Then
            cboUser.Focus()
            Exit Sub
        ElseIf txtPass.Text = "" Then
            txtPass.Focus()
            Exit Sub
        End If

        Dim CmpDate As Date
        Dim tmpPass As String

        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If

        ' When the trimmed password equals TodaysPass, the registration path runs instead of the
        ' USER_LOGIN lookup, and the chosen user name is not checked.
        If Trim(txtPass.Text) = Trim(TodaysPass) Then
            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If
            CurrCmd = New OleDbCommand("Select * from Paramfile Where Company_Code=? And Financial_Year=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Company_Code", CompCode)
            CurrCmd.Parameters.AddWithValue("@Financial_Year", FinYear)
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows Then
                CurrDr.Read()
                ' CmpDate is taken from FINISHDATE, or from Now when that field is null. If no row
                ' matches, it keeps the default Date value.
                CmpDate = DateValue(IIf(IsDBNull(CurrDr.Item("FINISHDATE")) = False, CurrDr.Item("FINISHDATE"), Now))
            End If
            If Not CurrDr.IsClosed Then CurrDr.Close()
            ' The new finish date is 365 days after the old one, so a span that holds 29 February
            ' ends one calendar day earlier.
            CmpDate = CmpDate.AddDays(365)
            ' CmpDate is turned into text with the current culture's date format. Only the two key
            ' values are passed as parameters.
            CurrCmd = New OleDbCommand("UPDATE ParamFile SET FINISHDATE='" & CmpDate & "',Registered='YES' WHERE Company_Code=? And Financial_Year=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Company_Code", CompCode)
            CurrCmd.Parameters.AddWithValue("@Financial_Year", FinYear)
            CurrCmd.ExecuteNonQuery()
            If TCn.State = ConnectionState.Closed Then
                TCn.Open()
            End If
            ' The same date is written through the second connection TCn, and the MyCompany row is
            ' marked as not a demo.
            TCmd = New OleDbCommand("UPDATE MyCompany SET DemoVersion='N',DemoExpiryDate='" & CmpDate & "' Where ShortYear=? And Company_Name=? ", TCn)
            TCmd.Parameters.AddWithValue("@ShortYear", FinYear)
            TCmd.Parameters.AddWithValue("@Company_Name", CompName)
            TCmd.ExecuteNonQuery()
            UserName = cboUser.Text
            UserStatus = "Organiser"
            LoggedIn = True
            MsgBox("The software updated. Please exit and enter from normal password.")
            Application.Exit()
        Else
            If Not CurrDr.IsClosed Then CurrDr.Close()
            tmpPass = txtPass.Text

            ' The database matches user name and password. Only User_Type is read back by name.
            strSQL = "Select RTRIM(User_Name),RTRIM(User_Pass),User_Type FROM USER_LOGIN WHERE User_Name =? And User_Pass = ? "
            CurrCmd = New OleDbCommand(strSQL, CurrConn)
            CurrCmd.Parameters.AddWithValue("@User_Name", cboUser.Text)
            CurrCmd.Parameters.AddWithValue("@User_Pass", tmpPass)
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows Then
                CurrDr.Read()
                UserName = cboUser.Text
                ' UserStatus takes the stored User_Type value for the matched user.
                UserStatus = CurrDr.Item("User_Type")
                LoggedIn = True
            Else
                ' On a failed match, the password is cleared and focus returns to it so the user
                ' can try again.
                MsgBox("Invalid User Name / Password.")
                txtPass.Text = ""
                tmpPass = ""
                txtPass.Focus()
                LoggedIn = False
            End If
            If Not CurrDr.IsClosed Then CurrDr.Close()
        End If
        CurrCmd.Dispose()
        CurrConn.Close()
        ' Parameters for CompCode and FinYear are loaded before this form closes and the main form
        ' is shown.
        If LoggedIn Then
            LoadParameters(CompCode, FinYear)
            Me.Close()
            MainForm.Show()
        End If
    End Sub

    ''' <summary>
    ''' Closes this form, then ends the whole application.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Try
        Catch ex As Exception
        End Try
        Me.Close()
        Application.Exit()
    End Sub


End Class
