' Lets the user pick a company and financial year at startup and loads that company's settings
' into shared globals. Load checks the screen, sets the date format and application paths, opens
' Temp.mdb on TCn and fills the grid from MyCompany. OK, a double-click or Enter stores the grid
' row in CRow and calls GetData, which reuses TCn, reopening it if closed. GetData reads the
' chosen row, writes CONFIG.INI and reopens the main connection. Adding a company builds a new
' Access file, runs Company Setup and then reruns Load to list it.
Imports System.Data.OleDb
Public Class frmGetCompanyYear


    Private pos As Integer, xpath As String
    Dim i As Integer, myName As String, StringLen As Integer, myValue As String, _
        Counter As Integer, CRow As Integer, _
        xYear As String, xCompName As String, oReportPath As String
    Dim DBPath As String
    Dim DBInternetPath As String

    ''' <summary>
    ''' Shared by Load, GetData and cmdAddCompany; each assignment replaces the previous command
    ''' object.
    ''' </summary>
    Dim cmd As New OleDbCommand
    Dim CurrDr As OleDbDataReader

    ''' <summary>
    ''' Order matters here: GetApplPath must run before TempData is built, because SoftwarePath
    ''' comes from it.
    ''' </summary>
    Private Sub frmGetCompanyYear_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim xWidth As Integer, xHeight As Integer
        Dim CCode As String, CName As String, CYear As String

        xWidth = Screen.PrimaryScreen.Bounds.Width
        xHeight = Screen.PrimaryScreen.Bounds.Height
        OldX = xWidth
        OldY = xHeight
        ScreenResOK = True
        Try
            ' Screens narrower than 1024 or shorter than 720 pixels clear ScreenResOK; OldX and
            ' OldY keep the real size either way.
            If xWidth < 1024 Or xHeight < 720 Then
                ScreenResOK = False
            End If
        Catch ex As Exception
            ScreenResOK = False
        End Try
        TodaysPass = PasswdForToday()
        ChangeSystemDateFormate()

        Me.BringToFront()
        GetSystemDateFormate()
        GetApplPath()
        dgvCompany.Font = New Font("Verdana", 10, FontStyle.Regular, GraphicsUnit.Point)
        TempData = SoftwarePath & "Temp.mdb"
        TempDataString = "Provider=Microsoft.Jet.OLEDB.4.0" & ";Persist Security Info=False;Jet OLEDB:Database Password=YOUR_DB_PASSWORD" & ";data source=" & TempData

        TCn = New OleDbConnection(TempDataString)
        TCn.Open()
        ' Adds the GstMsg column to older databases; when the column already exists the Alter
        ' fails and the error is ignored.
        Try
            TCmd = New OleDbCommand("Alter Table MyCompany Add GstMsg Varchar(1)", _
                              TCn)
            TCmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        cmd = New OleDbCommand("Select * from MyCompany Order By Financial_Year,Company_Name", TCn)
        CurrDr = cmd.ExecuteReader
        ' Only the first row's GSTMsg is checked; any value but "N", including an empty one, sets
        ' every row to 'Y'.
        If CurrDr.HasRows Then
            CurrDr.Read()
            If CurrDr("GSTMsg").ToString <> "N" Then
                ' The reader is closed before the Update because the same connection runs both.
                CurrDr.Close()
                cmd = New OleDbCommand("UPDATE MyCompany SET GSTMSG='Y' ", TCn)
                cmd.ExecuteNonQuery()
            End If

        End If
        If Not CurrDr.IsClosed Then
            CurrDr.Close()
        End If


        cmd = New OleDbCommand("Select * from MyCompany Order By Financial_Year,Company_Name", TCn)
        CurrDr = cmd.ExecuteReader
        If CurrDr.HasRows Then
            i = 0
            ' FinYear is overwritten on every row, so after the loop it holds the last row's
            ' ShortYear until GetData sets it again.
            While CurrDr.Read = True
                CCode = CurrDr("Company_Code").ToString
                CName = CurrDr("Company_Name").ToString
                CYear = CurrDr("Financial_Year").ToString
                FinYear = CurrDr("ShortYear").ToString
                dgvCompany.Rows.Add()
                dgvCompany(0, i).Value = CName
                dgvCompany(1, i).Value = CYear
                i = i + 1
            End While
            CurrDr.Close()
            Dim TRow As Integer
            ' RowCount minus two targets the last company, relying on the grid's trailing blank
            ' new row; with three companies RowCount is 4 and TRow is 2.
            TRow = dgvCompany.RowCount - 2

            dgvCompany.Focus()
            dgvCompany.CurrentCell = dgvCompany(0, TRow)
        Else
            MsgBox("No company is added here. Please add the company first.")
            cmdAddCompany.Visible = True
        End If
        Me.BringToFront()
        dgvCompany.Focus()

    End Sub

    ''' <summary>
    ''' Derives SoftwarePath from the startup path, then Reports\ and Data\ beneath it. For
    ''' C:\Acc\bin\Debug, "bin" is found at index 7, so SoftwarePath is C:\Acc\. Without "bin", it
    ''' is the first two path segments, each followed by a backslash.
    ''' </summary>
    Private Sub GetApplPath()
        Counter = 1
        myName = ""
        myValue = ""

        xpath = Application.StartupPath

        StringLen = Len(xpath) - 1

        xReportPath = ""
        ApplPath = ""
        DataPath = ""

        Dim patharr As String() = xpath.Split(New Char() {"\"c})

        Dim i, xCount As Integer

        Dim result As Integer = 0

        result = xpath.IndexOf("bin")

        xCount = patharr.Length - 1

        For i = 0 To xCount

            ' Counter starts at 1, so only segments 1 and 2 (the drive and the first folder) go
            ' into ApplPath.
            If Counter < 3 Then
                ApplPath = ApplPath & patharr(i) & "\"
            End If
            Counter = Counter + 1

        Next

        If result > 0 Then
            SoftwarePath = Mid$(xpath, 1, result)

        Else
            SoftwarePath = ApplPath
        End If

        xReportPath = (SoftwarePath & "Reports\")
        DataPath = (SoftwarePath & "Data\")

    End Sub

    ''' <summary>
    ''' Expects CRow to hold the chosen grid row. Fills the company globals from MyCompany, then
    ''' points the application at that company's database.
    ''' </summary>
    Private Sub GetData()

        Dim ShrtYr As String
        Dim TrialCounter As Double
        Dim xDate As Date

        xCompName = dgvCompany(0, CRow).Value

        xYear = dgvCompany(1, CRow).Value
        If xYear = "" Then
            MsgBox("Eh ? Please select correct company. It can not be blank !!")
            Exit Sub
        End If
        FinYear = xYear
        Dim d As Date = Now
        ' The Alter adds WindowsAuthentication to older tables; the error raised when the column
        ' already exists is ignored.
        Dim xDbase As String = ""
        If TCn.State = ConnectionState.Closed Then
            TCn.Open()
        End If

        Try
            cmd = New OleDbCommand("Alter Table MyCompany Add WindowsAuthentication Varchar(1)", TCn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try


        ' OleDb binds "?" placeholders by position, so the parameters must be added in this order;
        ' their names are not used for matching.
        TCmd = New OleDbCommand("Select * from MyCompany Where Financial_Year=? And Company_Name=? ", TCn)
        TCmd.Parameters.AddWithValue("@Financial_Year", xYear)
        TCmd.Parameters.AddWithValue("@Company_Name", xCompName)
        TDr = TCmd.ExecuteReader

        If TDr.HasRows Then
            TDr.Read()
            ' Null columns fall back to defaults: Multi_Branch "S", CompanyType "D", DemoVersion
            ' "Y", TrialCounter 0.
            HasBranches = IIf(Not IsDBNull(TDr("Multi_Branch")), TDr("Multi_Branch"), "S")
            CompCode = TDr("Company_Code").ToString
            CompName = TDr("Company_Name").ToString

            CompType = IIf(Not IsDBNull(TDr("CompanyType")), TDr("CompanyType"), "D")
            IsDemo = IIf(Not IsDBNull(TDr("DemoVersion")), TDr("DemoVersion"), "Y")
            FinYear = TDr("ShortYear").ToString
            TrialCounter = IIf(Not IsDBNull(TDr("TrialCounter")), TDr("TrialCounter"), 0)
            xDate = CDate(TDr("DemoExpiryDate").ToString)
            xDbase = TDr("DatabaseName").ToString
            oReportPath = TDr("ReportPathName").ToString
            DatabaseType = UCase(TDr("DatabaseType").ToString)
            myServerName = TDr("SQLServerName").ToString
            myUserId = TDr("SQLUserName").ToString
            myPassword = TDr("SQLUserPass").ToString
            myDataBaseName = TDr("DatabaseName").ToString

            If Not TDr.IsClosed Then
                TDr.Close()
            End If

        End If

        ' Keeps the stored report path in line with the folder this copy runs from.
        If oReportPath <> xReportPath Then
            TCmd = New OleDbCommand("UPDATE MyCompany SET ReportPathName=? Where Financial_Year=? And Company_Name=?", TCn)
            TCmd.Parameters.AddWithValue("@ReportPathName", xReportPath)
            TCmd.Parameters.AddWithValue("@Financial_Year", xYear)
            TCmd.Parameters.AddWithValue("@Company_Name", xCompName)
            TCmd.ExecuteNonQuery()
        End If

        ' DateValue(CStr(...)) compares dates without their time. On the expiry day itself neither
        ' branch runs, so the counter is not raised.
        If IsDemo = "Y" And DateValue(CStr(d)) > DateValue(CStr(xDate)) Then
            MsgBox("Demo Expired! Please purchase licenced version or it may damage your data!!! Register Now ?")
            DemoExpire = "Y"

        ElseIf IsDemo = "Y" And DateValue(CStr(d)) < DateValue(CStr(xDate)) Then

            Try

                TCmd = New OleDbCommand("UPDATE MyCompany SET TrialCounter=?", TCn)
                TCmd.Parameters.AddWithValue("@TrialCounter", TrialCounter + 1)
                TCmd.ExecuteNonQuery()
            Catch exp As Exception
                MessageBox.Show(exp.Message)
            End Try

        End If

        ' For Access, the database is proven usable by reading User_Login; CONFIG.INI is written
        ' only when that table has rows. Any failure closes what was opened and shows frmLocate.
        If DatabaseType = "ACCESS" Then
            Dim myCn As OleDbConnection = Nothing
            Try
                MainDataString = "Provider=Microsoft.Jet.OLEDB.4.0" & ";Persist Security Info=False;Jet OLEDB:Database Password=YOUR_DB_PASSWORD" & ";data source=" & xDbase
                MainData = xDbase
                myCn = New OleDbConnection(MainDataString)
                If myCn.State = ConnectionState.Closed Then
                    myCn.Open()
                End If
                TCmd = New OleDbCommand("Select * from User_Login", myCn)

                TDr = TCmd.ExecuteReader
                If TDr.HasRows Then
                    Dim strConfig As String
                    strConfig = System.Windows.Forms.Application.StartupPath & "\CONFIG.INI"
                    WriteString("Data " & CompCode & " " & FinYear, "Path", xDbase, strConfig)
                    WriteString("Report ", "Path", xReportPath, strConfig)

                End If
                TDr.Close()
                myCn.Close()
            Catch exp As Exception
                If TDr IsNot Nothing AndAlso Not TDr.IsClosed Then
                    TDr.Close()
                End If
                If myCn IsNot Nothing Then
                    myCn.Close()
                End If
                frmLocate.ShowDialog()
            End Try
        End If
        ' SQL Server types write the same INI keys without opening the database first.
        If DatabaseType = "SQL" Or DatabaseType = "SQLEXPRESS" Then

            Dim strConfig As String
            strConfig = System.Windows.Forms.Application.StartupPath & "\CONFIG.INI"
            WriteString("Data " & CompCode & " " & FinYear, "Path", xDbase, strConfig)
            WriteString("Report ", "Path", xReportPath, strConfig)
        End If
        ' The INI entries are written before ReOpenConnection runs, and the ActivationFile check
        ' uses the connection it opens.
        Me.Hide()

        ReOpenConnection()

        If Not DoesTableExist("ActivationFile") Then
            CurrCmd = New OleDbCommand("CREATE TABLE ActivationFile (HardwareID Varchar(100), ActivationID Varchar(100), ActivationDate DateTime,ActivationDateEncript Varchar(100), FinalDemoDate DateTime,LicenceNo Varchar(100), LicenceKeyEncrypt Varchar(100), FirstLicDate DateTime, VendorsName Varchar(100), ActivateUpto DateTime, ActivateUptoEncript Varchar(100), GracePeriod Decimal (10,2), AMCAmount Decimal (10,2), KeyValue Decimal (10,2),VanGood Varchar(100),FinalDate DateTime )", CurrConn)
            CurrCmd.ExecuteNonQuery()
        End If

        SplashScreen.Show()

    End Sub

    ''' <summary>
    ''' Parses "01/02/03" with the current culture: month 1 means month comes first ("A"), month 2
    ''' means day comes first ("B"). Any other result leaves SysDateFormate as it was.
    ''' </summary>
    Private Function GetSystemDateFormate()
        Dim d As Date
        Dim ds As String = "01/02/03"
        d = Date.Now.Date
        If Month(CDate(ds)) = 1 Then
            SysDateFormate = "A"

        ElseIf Month(CDate(ds)) = 2 Then
            SysDateFormate = "B"

        End If
        Return SysDateFormate
    End Function

    ''' <summary>
    ''' Makes the new company's database beside the demo company's, in Data\, from the shipped
    ''' schema and data (Data\Company.sql, its comments left out), and opens Company Setup on it
    ''' for the company code and year of its Paramfile row. Its Save adds the company to the list,
    ''' which is then read again.
    ''' </summary>
    Private Sub cmdAddCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddCompany.Click


        ProcedureName = "ADD NEW COMPANY"
        DatabaseType = "ACCESS"
        ' The timestamp to the second gives each new file a distinct name, e.g.
        ' Company20240105143000.mdb.
        MainData = DataPath & "Company" & Format(Now, "yyyyMMddHHmmss") & ".mdb"
        IO.File.Create(MainData).Close()
        Dim myCn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;data source=" & MainData)
        myCn.Open()
        ' The regular expression strips everything from "--" to the end of each line, and the rest
        ' runs as one command.
        cmd = New OleDbCommand(System.Text.RegularExpressions.Regex.Replace(IO.File.ReadAllText(DataPath & "Company.sql"), "--.*", ""), myCn)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("Select * from Paramfile", myCn)
        CurrDr = cmd.ExecuteReader
        ' The first Paramfile row supplies the code and year used as the INI key, matching the key
        ' GetData writes.
        CurrDr.Read()
        CompCode = CurrDr("Company_Code").ToString
        FinYear = CurrDr("Financial_Year").ToString
        CurrDr.Close()
        myCn.Close()
        WriteString("Data " & CompCode & " " & FinYear, "Path", MainData, System.Windows.Forms.Application.StartupPath & "\CONFIG.INI")
        ReOpenConnection()

        utlCompanySetup.ShowDialog()
        ' Reruns Load so the grid reads MyCompany again after setup.
        frmGetCompanyYear_Load(sender, e)

    End Sub

    ''' <summary>
    ''' OK, double-click and Enter share one path: store the current row index in CRow, then call
    ''' GetData, which reads it.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        If dgvCompany.CurrentRow Is Nothing Then Exit Sub
        CRow = dgvCompany.CurrentRow.Index
        GetData()

    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Try
        Catch ex As Exception
        End Try
        Me.Close()
        ' Application.Exit ends the program rather than just this form, since nothing else is open
        ' at this point.
        Application.Exit()

    End Sub
    Private Sub dgvCompany_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCompany.DoubleClick
        Dim bComYr As Boolean
        If dgvCompany.CurrentRow Is Nothing Then Exit Sub
        CRow = dgvCompany.CurrentRow.Index
        GetData()
    End Sub

    Private Sub dgvCompany_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvCompany.KeyPress

        ' Enter arrives as character 13. The grid may already have moved to the next row by then,
        ' so CurrentRow is read at that moment.
        If e.KeyChar = ChrW(Keys.Enter) Then
            If dgvCompany.CurrentRow Is Nothing Then Exit Sub
            CRow = dgvCompany.CurrentRow.Index
            GetData()
        End If

    End Sub

    ''' <summary>
    ''' Moves the current cell by i rows in the same column. A target outside the grid, e.g. i = -1
    ''' on row 0, raises an error that is swallowed, so the selection stays put.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        Try
            If dgvCompany.SelectedCells.Count > 0 Then
                Dim RowIndex As Integer = dgvCompany.CurrentCell.RowIndex
                Dim ColIndex As Integer = dgvCompany.CurrentCell.ColumnIndex
                Dim CurRow As DataGridViewRow = dgvCompany.CurrentRow
                dgvCompany.CurrentCell = dgvCompany(ColIndex, RowIndex + i)
            End If
        Catch ex As Exception
        End Try

    End Sub


    Private Sub dgvCompany_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvCompany.KeyUp

    End Sub


End Class
