' Lets the user choose where the current company's data lives, either as a Jet database file or as
' a SQL Server database, and where reports are stored. On load it fills the fields from the
' MyCompany row that matches FinYear and CompName, read through TCn, and then takes some values
' from CONFIG.INI beside the executable instead. On OK it writes the choices back to MyCompany and
' CONFIG.INI, then calls ReOpenConnection and then LoadParameters, which reads company globals
' through CurrConn. For SQL Server, a failure during the INI write, reconnect or load leads to one
' attempt to attach the database files with sp_attach_db before those calls are retried.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Partial Public Class frmLocate
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Last file picked through cmdBrowse; the same path is copied into txtPath.
    ''' </summary>
    Dim FileName As String
    Private Sub frmLocate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim CrntPath As String
        If TCn.State = ConnectionState.Closed Then TCn.Open()
        ' OleDb placeholders are positional, so the parameters must be added in query order: year
        ' first, then company name, with Nothing turned into an empty string.
        TCmd = New OleDbCommand("Select * from MyCompany Where ShortYear=? And Company_Name=?", TCn)
        TCmd.Parameters.AddWithValue("?", If(FinYear, ""))
        TCmd.Parameters.AddWithValue("?", If(CompName, ""))
        TDr = TCmd.ExecuteReader
        ' Only the first matching row is used; with no match the text boxes keep their designer
        ' values.
        If TDr.HasRows Then
            TDr.Read()
            txtComputerName.Text = TDr.Item("SQLServerName").ToString
            txtPath.Text = TDr.Item("DatabaseName").ToString
            txtUserId.Text = TDr.Item("SQLUserName").ToString
            txtPasswd.Text = TDr.Item("SQLUserPass").ToString
            txtReportPath.Text = TDr.Item("ReportPathName").ToString
        End If
        If Not TDr.IsClosed Then TDr.Close()
        CrntPath = Application.StartupPath + "\CONFIG.INI"
        ' The INI entry replaces the ReportPathName read above, so CONFIG.INI wins for the report
        ' folder.
        txtReportPath.Text = GetString("Report ", "Path", "", CrntPath)
        ' Checking an option raises its CheckedChanged handler, which shows or hides the SQL-only
        ' fields. For Jet the database path comes from the INI section built from "Data", the
        ' company code and the year, for example code 01 and year 2324 give "Data 01 2324".
        If DatabaseType = "SQL" Or DatabaseType = "SQLEXPRESS" Then
            optSql.Checked = True
        Else
            txtPath.Text = GetString("Data " + CompCode + " " + FinYear, "Path", "", CrntPath)
            optJet4.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Jet needs only a file path, so the server, user and password controls are hidden and Label1
    ''' asks for a path.
    ''' </summary>
    Private Sub optJet4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optJet4.CheckedChanged
        Label1.Text = "Database Path"
        Label3.Visible = False
        Label2.Visible = False
        txtComputerName.Visible = False
        txtUserId.Visible = False
        Password.Visible = False
        txtPasswd.Visible = False
    End Sub
    ''' <summary>
    ''' Reverses optJet4's layout: txtPath now holds a database name, and the server and login
    ''' controls are shown.
    ''' </summary>
    Private Sub optSql_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSql.CheckedChanged
        Label1.Text = "Database Name"
        Label3.Visible = True
        Label2.Visible = True
        txtComputerName.Visible = True
        txtUserId.Visible = True
        Password.Visible = True
        txtPasswd.Visible = True
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim Opn As New OpenFileDialog()
        Opn.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Opn.Filter = "All Files(*.*)|*.*|MS Access Files(*.mdb)|*.mdb|SQL Database Files(*.ldb)|*.ldb"
        If Opn.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            FileName = Opn.FileName : txtPath.Text = FileName
        End If
    End Sub

    ''' <summary>
    ''' The chosen folder goes into xReportPath at once, before OK is pressed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtReportPath.Text = FolderBrowserDialog1.SelectedPath
            xReportPath = txtReportPath.Text
        End If
    End Sub
    ''' <summary>
    ''' Loads company settings into globals from the Paramfile row that matches CompCode and
    ''' FinYear, checks the expiry date, then reads the state from Setup_Box, all through CurrConn.
    ''' </summary>
    Private Sub LoadParameters()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select * from Paramfile Where Company_Code=? And Financial_Year=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", If(CompCode, ""))
        CurrCmd.Parameters.AddWithValue("?", If(FinYear, ""))
        CurrDr = CurrCmd.ExecuteReader()
        If CurrDr.HasRows Then
            CurrDr.Read()
            ' Single quotes are removed from these text values; the Pan, commodity and year fields
            ' below are taken as they are.
            CompCode = Replace(CurrDr("Company_Code").ToString, "'", "")
            CompName = Replace(CurrDr("Company_Name").ToString, "'", "")
            CompAddress = Replace(CurrDr("Company_Address").ToString, "'", "")
            CompCity = Replace(CurrDr("Company_City").ToString, "'", "")
            CompPin = Replace(CurrDr("Company_Pin").ToString, "'", "")
            CPhone = Replace(CurrDr("Company_Phone").ToString, "'", "")
            CompFax = Replace(CurrDr("Company_Fax").ToString, "'", "")
            CompTin = Replace(CurrDr("Company_LST_TINNO").ToString, "'", "")
            CompDlNo = Replace(CurrDr("Company_DLNo").ToString, "'", "")
            CompTin = Replace(CurrDr("Company_Lst_TinNo").ToString, "'", "")
            CompPan = CurrDr("Company_Pan").ToString
            CommCode = CurrDr("Comodity_Code").ToString
            CommName = CurrDr("Comodity").ToString
            ' A null image name or type falls back to an empty string or 0, and the null dates
            ' below fall back to today.
            myImage = IIf(Not IsDBNull(CurrDr.Item("ImageFileName")), CurrDr.Item("ImageFileName"), "")
            myImageType = IIf(Not IsDBNull(CurrDr.Item("ImageType")), CurrDr.Item("ImageType"), 0)
            FinYear = CurrDr("Financial_Year").ToString
            FinStart = DateValue(IIf(Not IsDBNull(CurrDr.Item("Start_Date")), CurrDr.Item("Start_Date"), Now()))
            FinEnd = DateValue(IIf(Not IsDBNull(CurrDr.Item("End_Date")), CurrDr.Item("End_Date"), Now()))
            Dim Expiry_Date As Date = DateValue(IIf(Not IsDBNull(CurrDr.Item("FINISHDATE")), CurrDr.Item("FINISHDATE"), Now()))
            ' The reader is closed here because the Setup_Box query below reuses CurrConn and
            ' CurrDr.
            If Not CurrDr.IsClosed Then CurrDr.Close()
            Dim DateDifference As Integer
            ' Days from today to expiry: an expiry 10 days ahead gives 10 and a warning, today or
            ' any past date gives 0 or less and ends the application, and 30 days or more shows
            ' nothing.
            DateDifference = DateDiff(DateInterval.Day, Now.Date, Expiry_Date)
            If DateDifference > 0 And DateDifference < 30 Then
                MsgBox("Your Product is going to EXPIRE after " & Str(DateDifference) & " days. Kindly contect the local vander.")
            ElseIf DateDifference <= 0 Then
                MsgBox("Your A M C is overdue now. Please contect the local vander.")
                Application.Exit()
            End If
            ' Only the first Setup_Box row is read; a null STATE becomes "-", and with no row
            ' myState keeps its earlier value.
            CurrCmd = New OleDbCommand("Select * from Setup_Box Where Company_Code=? ", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", If(CompCode, ""))
            CurrDr = CurrCmd.ExecuteReader()
            If CurrDr.HasRows Then
                CurrDr.Read()
                myState = IIf(Not IsDBNull(CurrDr.Item("STATE")), CurrDr.Item("STATE"), "-")
            End If
            If Not CurrDr.IsClosed Then CurrDr.Close()
        Else
            MsgBox("Your data is not prepare for this finincial year setting. Open financial year first and then try.")
        End If
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Application.Exit()
    End Sub
    ''' <summary>
    ''' With a blank txtPath this only closes the form. Otherwise the settings are saved to
    ''' MyCompany and CONFIG.INI before ReOpenConnection and LoadParameters run.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim TmpPath As String = ""
        Dim CrntPath, myLogFileName As String
        If Trim(txtPath.Text) <> "" Then
            If optJet4.Checked Then
                If TCn.State = ConnectionState.Closed Then TCn.Open()
                ' Parameter order must match the placeholders: database path, report path, company
                ' name, year.
                TCmd = New OleDbCommand("UPDATE MyCompany SET DatabaseName= ?,ReportPathName= ? WHERE Company_Name=? And ShortYear=? ", TCn)
                TCmd.Parameters.AddWithValue("?", txtPath.Text)
                TCmd.Parameters.AddWithValue("?", txtReportPath.Text)
                TCmd.Parameters.AddWithValue("?", If(CompName, ""))
                TCmd.Parameters.AddWithValue("?", If(FinYear, ""))
                TCmd.ExecuteNonQuery()
                If TCn.State = ConnectionState.Open Then TCn.Close()

                CrntPath = Application.StartupPath + "\CONFIG.INI"
                TmpPath = txtPath.Text
                ' For Jet the INI value is the plain file path, under the same key that
                ' frmLocate_Load reads back into txtPath.
                WriteString("Data " + CompCode + " " + FinYear, "Path", TmpPath, CrntPath)
                WriteString("Report ", "Path", txtReportPath.Text, CrntPath)
                xReportPath = txtReportPath.Text

                ' The handler keeps running after Close, so the reconnect and the parameter load
                ' still take place.
                Me.Close()
                ReOpenConnection()
                LoadParameters()
            ElseIf optSql.Checked Then
                ' Every SQL choice is stored as "SQL"; on the next load, both "SQL" and
                ' "SQLEXPRESS" select this option.
                DatabaseType = "SQL"
                Dim conn As SqlConnection
                Dim comm As New SqlCommand
                myServerName = txtComputerName.Text
                myDataBaseName = txtPath.Text
                myUserId = txtUserId.Text
                myPassword = txtPasswd.Text
                xReportPath = txtReportPath.Text
                If TCn.State = ConnectionState.Closed Then TCn.Open()
                TCmd = New OleDbCommand("UPDATE MyCompany SET SQLServerName= ?,DatabaseName= ?,SQLUserName= ?,SQLUserPass= ?,ReportPathName= ? WHERE Company_Name=? And ShortYear=? ", TCn)
                TCmd.Parameters.AddWithValue("?", myServerName)
                TCmd.Parameters.AddWithValue("?", myDataBaseName)
                TCmd.Parameters.AddWithValue("?", myUserId)
                TCmd.Parameters.AddWithValue("?", myPassword)
                TCmd.Parameters.AddWithValue("?", txtReportPath.Text)
                TCmd.Parameters.AddWithValue("?", If(CompName, ""))
                TCmd.Parameters.AddWithValue("?", If(FinYear, ""))
                TCmd.ExecuteNonQuery()
                If TCn.State = ConnectionState.Open Then TCn.Close()
                Dim myMDFFileName As String
                Dim mySQLString As String
                myMDFFileName = txtPath.Text
                Dim myLFLen As Integer = Len(Trim(txtPath.Text))
                ' The log file name drops the last four characters and adds "_log.LDF", so
                ' "C:\Data\Acc.mdf" becomes "C:\Data\Acc_log.LDF". Math.Max keeps Left from
                ' getting a negative length when the text is shorter than four characters.
                myLogFileName = Strings.Left(txtPath.Text, Math.Max(myLFLen - 4, 0)) & Trim("_log.LDF")
                ' This connection is used only for the attach attempt in the Catch block, with the
                ' entered database as the initial catalog.
                conn = New SqlConnection("workstation id=(Local);packet size=4096;persist security info=True;data source=" & myServerName & ";initial catalog=" & myDataBaseName & ";User ID=" & myUserId & ";Password=" & myPassword & ";")
                Try
                    CrntPath = Application.StartupPath + "\CONFIG.INI"
                    ' For SQL the INI value joins server, database, user and password with
                    ' slashes, under the same key the Jet branch uses.
                    TmpPath = txtComputerName.Text & "/" & txtPath.Text & "/" & txtUserId.Text & "/" & txtPasswd.Text
                    WriteString("Data " + CompCode + " " + FinYear, "Path", TmpPath, CrntPath)
                    WriteString("Report ", "Path", txtReportPath.Text, CrntPath)
                    ' Any exception from the INI writes, this reconnect or the load leads to the
                    ' attach attempt below.
                    ReOpenConnection()
                    LoadParameters()
                Catch ex As Exception
                    Try
                        ' sp_attach_db attaches the .mdf and the derived log file under the
                        ' entered database name, after which the reconnect and the load are tried
                        ' again.
                        mySQLString = "sp_attach_db @dbname = @db, " & vbCrLf & _
                                      "@filename1 = @file1, " & vbCrLf & _
                                      "@filename2 = @file2"
                        comm.CommandText = mySQLString
                        comm.Parameters.AddWithValue("@db", myDataBaseName)
                        comm.Parameters.AddWithValue("@file1", myMDFFileName)
                        comm.Parameters.AddWithValue("@file2", myLogFileName)
                        comm.Connection = conn
                        If conn.State = ConnectionState.Closed Then conn.Open()
                        comm.ExecuteNonQuery()
                        conn.Close()
                        ReOpenConnection()
                        LoadParameters()
                    Catch ex2 As Exception
                        ' If the attach also fails, the message shown comes from the first
                        ' failure, not from the attach.
                        MsgBox(ex.Message)
                    End Try
                End Try
            End If
        End If
        ' Reached on every path, including a blank txtPath and after the Jet branch has already
        ' closed the form.
        Me.Close()
    End Sub
End Class
