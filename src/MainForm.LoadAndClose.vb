' Runs the main window's startup and shutdown. On load it places a panel and reads the disk serial
' number. It records first-run data and activation rows, then checks licence and demo dates from
' ActivationFile, reads settings and hides the menu entries that MenuSelection marks as disabled.
' When the demo is judged expired, it hides the main menus and shows a register button. State is
' shared through variables such as CurrConn, CurrCmd, CurrDr, SrlNo, IsDemo and DemoExpire, so
' GetDriveSerialNumber must run before UpdateFirstTimeSoftware, which writes SrlNo to Paramfile.
' Quitting asks for confirmation, backs up the SQL Server database into a DataBackup folder, then
' exits.
Imports System.Data
Imports System.Data.OleDb
Imports System.Management

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Steps run in a fixed order: serial number, first-run bookkeeping, licence checks, settings
    ''' and menu filtering, then the final lockdown. A user whose UserStatus is Organiser skips
    ''' every licence check and keeps the software lock menu.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Menu Code Start---
        Dim MTechName, MHeadMenu As String, MMenuUnder As Integer
        Dim MEnable As String

        Dim ItemStriprg As New ToolStripMenuItem
        Dim menu As ToolStripMenuItem = New ToolStripMenuItem()
        'Menu Code End---

        Dim myHandle As Integer = Me.Handle.ToInt32 'will disable the close button on title bar
        EnableCloseButton(myHandle, False) 'this is also same as above

        ' Shows the last write time of the running executable, so the label changes whenever the
        ' program file is replaced.
        Ver.Text = System.IO.File.GetLastWriteTime(Application.ExecutablePath)

        ' The box sits 70 pixels up from the bottom and 600 in from the right.
        Dim yPoint As Integer = Me.Height - frGroupBox.Height - 70
        ' Worked example: a 1024x768 form with a 200x100 box puts the box at x = 1024-200-600 =
        ' 224 and y = 768-100-70 = 598.
        Dim xPoint As Integer = Me.Width - frGroupBox.Width - 600
        frGroupBox.Location = New System.Drawing.Point(xPoint, yPoint)

        ' The returned string is discarded here; the call matters for setting SrlNo, which
        ' UpdateFirstTimeSoftware stores in Paramfile on first run.
        GetDriveSerialNumber()   'To get Serial No of Hard Disk of a PC

        ' Must come before the ActivationFile query below, because it creates that table when
        ' missing and inserts its first row when empty.
        UpdateFirstTimeSoftware()
        GetImage()
        If UserStatus <> "Organiser" Then SoftwareLockToolStripMenuItem.Visible = False

        Dim DemoStatus As String
        Dim LicNo As String, QQ As String

        '===========================USED IN ACTIVATE SOFT, ORGANISER LEVEL-------------------
        Dim LiceKey As String = ""
        Dim ActivateUptoEncript As String

        DemoStatus = ""
        ' If ActivationFile has no row, LiceKey stays empty and DemoDate keeps the default Date
        ' value, which is earlier than now, so the expired-demo branch below fires.
        If UserStatus <> "Organiser" Then
            Dim DemoDate As Date
            Dim NewDate As Date
            Dim TotalDay As String
            Dim KeyValue As Integer
            Dim lastIndex As Integer
            Dim ActivationDateEncript As String
            Dim NewActivationDate As Date
            Dim TotalFinalDays As Double
            Dim TotalDays As Double
            Dim TotalLastDay As Integer
            ' Earlier steps may leave the shared connection open or closed, so it is opened only
            ' when closed.
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("SELECT * From ActivationFile", CurrConn)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                ' Only the first ActivationFile row is read; any further rows are ignored.
                CurrDr.Read()
                LicNo = CurrDr("LicenceKeyEncrypt").ToString
                QQ = CurrDr("LicenceNo").ToString
                LiceKey = Decrypt(LicNo)
                ActivateUptoEncript = CurrDr("ActivationDateEncript").ToString
                Try
                    ' NewActivationDate comes from the column ActivationDateEncript, while NewDate
                    ' below comes from the column ActivateUptoEncript. If decryption or date
                    ' parsing fails, today's date is used instead.
                    NewActivationDate = DateValue(Decrypt(ActivateUptoEncript))
                Catch ex As Exception
                    NewActivationDate = Date.Now.Date
                End Try
                Try
                    ' A null FinalDemoDate makes CDate throw, and the ActivationDate column is
                    ' used instead. The first-run insert sets FinalDemoDate to the install day.
                    DemoDate = CDate(CurrDr("FinalDemoDate"))
                Catch ex As Exception
                    DemoDate = CDate(CurrDr("ActivationDate"))
                End Try

                ActivationDateEncript = CurrDr("ActivateUptoEncript").ToString
                Try
                    NewDate = DateValue(Decrypt(ActivationDateEncript))
                Catch ex As Exception
                    NewDate = Date.Now
                End Try
                ' Val yields 0 for empty or non-numeric text, so a blank KeyValue compares as 0
                ' below.
                KeyValue = Val(CurrDr("KeyValue").ToString)
                lastIndex = CountStringValue(LiceKey)
            End If
            CurrDr.Close()
            ' Worked example: a DemoDate 10 days ahead gives TotalDays = 10, a DemoDate of today
            ' gives 0, and a past DemoDate gives a negative count.
            TotalDays = DateDiff(DateInterval.Day, DateAndTime.Now.Date, DemoDate)
            TotalFinalDays = DateDiff(DateInterval.Day, DateAndTime.Now.Date, NewDate)
            ' Span between the two decrypted dates. For example, an end date 45 days after the
            ' start gives 45, which trips the 30-day check below.
            TotalLastDay = DateDiff(DateInterval.Day, NewActivationDate, NewDate)
            ' The checks are separate Ifs, so several messages can appear in one load. MeClose
            ' only hides menus and opens the registration form, and this handler keeps running
            ' afterwards.
            If LiceKey = "" And TotalDays = 0 Then
                MsgBox("Please activate your demo version.")
                softRegistration.ShowDialog()
                MeClose()
            End If

            ' Date.Now carries the time of day, so a DemoDate of today at midnight already counts
            ' as past. On that day this branch runs together with the TotalDays = 0 branch above.
            If LiceKey = "" And DemoDate < Date.Now Then
                MsgBox("Software activation (Demo Version) expired. Please pay the complete payment and continue working.")
                IsDemo = "Y"
                DemoExpire = "Y"
                MeClose()
            End If

            TotalDay = " " + TotalDays.ToString + " "
            If LiceKey = "" And TotalDays > 0 Then
                MsgBox("Your software activation is going to expire in " + TotalDay + "  days.")
                IsDemo = "Y"
            End If

            If LiceKey = "" And TotalLastDay > 30 Then
                MsgBox("Demo can not be more than 30 Days OVERSMART BOY.")
                MeClose()
            End If

            ' With a key present, the stored KeyValue number must equal CountStringValue of the
            ' decrypted key; otherwise the menus are locked.
            If LiceKey <> "" And KeyValue <> lastIndex Then
                MsgBox("Wrong Software Key. Please Re-Activate Software. Call your local wender. ")
                IsDemo = "Y"
                DemoExpire = "Y"
                MeClose()
            End If

            ' When both are present, the plain LicenceNo column must match the decrypted
            ' LicenceKeyEncrypt. An empty LicenceNo skips this test.
            If QQ <> "" And LiceKey <> "" And QQ <> LiceKey Then
                MsgBox("Wrong Software Key. Please Re-Activate Software. BOOOOOOOM. ")
                IsDemo = "Y"
                DemoExpire = "Y"
                MeClose()
            End If
        End If

        ' Any error reading Setup_Box is swallowed, which leaves EnableBarCode as it was. The
        ' barcode menu is then hidden only if the value is already "N".
        Try
            CurrCmd = New OleDbCommand("Select * FROM Setup_Box", CurrConn)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                EnableBarCode = CurrDr("EnableBarCode").ToString
            End If
            CurrDr.Close()
            If EnableBarCode = "N" Then mnuBarCodePrinting.Visible = False
        Catch ex As Exception

        End Try

        ' OleDb parameters are positional, so the AddWithValue order must match the ? order:
        ' company code, then financial year. Appending "" turns Nothing into an empty string.
        CurrCmd = New OleDbCommand("Select * from Paramfile Where Company_Code=? And Financial_Year=?", _
                                   CurrConn)
        CurrCmd.Parameters.AddWithValue("?", CompCode & "")
        CurrCmd.Parameters.AddWithValue("?", FinYear & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            ' This overwrites the value UpdateFirstTimeSoftware put into TextBox1 earlier in the
            ' load.
            TextBox1.Text = CurrDr("FranchName").ToString
            TextBox2.Text = CurrDr("FranchPhone").ToString
        End If
        CurrDr.Close()
        '---------------------------------------------- New Memnu Code Start ----(23/06/2005)--------------------------------
        CurrCmd = New OleDbCommand("Select * FROM MenuSelection ORDER BY MenuId", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        ' Each row with MenuEnable "N" hides one item. Top-level items (MenuUnder 0) are looked up
        ' directly by key in MyMenu.Items, so the name must match one of them. Nested items go
        ' through SetMenuItem's recursive search, which also disables them.
        Do While CurrDr.Read = True
            MTechName = CurrDr("TechName")
            MMenuUnder = CInt(CurrDr("MenuUnder"))
            MHeadMenu = CurrDr("HeadMenu")
            MEnable = CurrDr("MenuEnable").ToString
            ItemStriprg.Text = MTechName
            ItemStriprg.Name = MTechName
            ItemStriprg = New ToolStripMenuItem(MTechName)
            If MEnable = "N" Then
                If MMenuUnder = 0 Then MyMenu.Items(MTechName).Visible = False Else SetMenuItem(MTechName, False)
            End If
        Loop
        CurrDr.Close()
        '--------------------------------------------------------------------------------------------------------------
        CurrConn.Close()
        tsUser.Text = UserName + " - "
        tsStatus.Text = UserStatus + " - "
        ' Dates are shown as day/month/year regardless of the machine's culture.
        tsFinStart.Text = Format(FinStart, "dd/MM/yyyy") + "  -"
        tsFinEnd.Text = Format(FinEnd, "dd/MM/yyyy")

        tsDataPath.Text = MainData
        Me.Text = CompName + ", " + CompAddress
        ' IsDemo is set by the licence branches above. The ProductKey check then reads the first
        ' ParamFile row and compares CodeStringTotal, as text, with the stored KeyValue text.
        If IsDemo = "Y" Then
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("Select ProductKey,KeyValue FROM ParamFile", CurrConn)
            CurrDr = CurrCmd.ExecuteReader
            CurrDr.Read()
            Dim ProductKey As String = CurrDr("ProductKey").ToString
            Dim KeyValueNext As String = CurrDr("KeyValue").ToString
            Dim lastIndexR As Integer = CountStringValue(ProductKey)
            Dim myString As String
            myString = CodeStringTotal.ToString

            ' Registration fails on either condition: a KeyValue text that differs from
            ' CodeStringTotal, or an empty ProductKey.
            If myString <> KeyValueNext Or ProductKey = "" Then
                MsgBox("Your product is not Registered till date. Please register that with PRODUCT KEY provided by the VANDER." _
                    )
                DemoExpire = "Y"
            End If
        End If

        ' DemoExpire may be set by any check above. This hides the same menus MeClose hides but
        ' does not open the registration form.
        If DemoExpire = "Y" Then
            mnuMasters.Visible = False
            mnuTransactions.Visible = False
            mnuAccounts.Visible = False
            mnuFinReports.Visible = False
            mnuMISReports.Visible = False
            mnuUtilities.Visible = False
            mnuExit.Visible = False
            mnuHotKeys.Visible = False
            btnRegister.Visible = True
        End If


    End Sub


    ''' <summary>
    ''' Does not close the form. It hides the top-level menus, shows the register button and opens
    ''' the registration form without blocking, so the caller continues.
    ''' </summary>
    Private Sub MeClose()
        mnuMasters.Visible = False
        mnuTransactions.Visible = False
        mnuAccounts.Visible = False
        mnuFinReports.Visible = False
        mnuMISReports.Visible = False
        mnuUtilities.Visible = False
        mnuExit.Visible = False
        mnuHotKeys.Visible = False
        btnRegister.Visible = True

        softRegistration.Show()

    End Sub


    ''' <summary>
    ''' Applies one flag to both Enabled and Visible. It returns True when the item is found
    ''' anywhere in MyMenu and False otherwise; Load ignores the result.
    ''' </summary>
    Private Function SetMenuItem(ByVal name As String, ByVal enabled As Boolean)
        Dim item As ToolStripMenuItem = FindToolStripMenuItem(MyMenu.Items, name)
        If Not item Is Nothing Then
            item.Enabled = enabled
            item.Visible = enabled   ' For Visible--
            Return True 'if found return true
        End If
        Return False
    End Function

    ''' <summary>
    ''' Depth-first search: first a direct key lookup in this collection, then recursion into the
    ''' drop-down of each ToolStripMenuItem in order, stopping at the first hit. The exact-type test
    ''' skips subclasses of ToolStripMenuItem. Example: for an item in the second menu's submenu,
    ''' the first branch returns Nothing, n advances, and the second branch finds it.
    ''' </summary>
    Private Shadows Function FindToolStripMenuItem(ByRef menus As ToolStripItemCollection, ByVal name As String) As ToolStripMenuItem
        Dim found As Boolean = False
        Dim item As ToolStripMenuItem = menus.Item(name)
        If item Is Nothing Then
            Dim n As Integer = 0
            While Not found And n < menus.Count
                If (menus.Item(n).GetType() Is GetType(ToolStripMenuItem)) Then
                    Dim asMNU As ToolStripMenuItem = menus.Item(n)
                    item = FindToolStripMenuItem(asMNU.DropDownItems, name)
                    found = Not item Is Nothing
                End If
                n += 1
            End While
        End If

        Return item
    End Function

    '---End of Clause---------------------------------


    Private Sub MainForm_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate
        ' Keeps frGroupBox visible above the MDI area only while no child form is active.
        If Me.ActiveMdiChild Is Nothing Then
            frGroupBox.BringToFront()
        Else
            frGroupBox.SendToBack()
        End If
    End Sub

    ''' <summary>
    ''' Backs up the SQL Server database to StartupPath\DataBackup\&lt;database&gt; dd-MM-yyyy.bak.
    ''' Errors are shown in a message box and not rethrown, so a failed backup does not stop the
    ''' exit that follows in mnuQuit.
    ''' </summary>
    Public Sub AutoBackup()

        Try
            ' The folder DataBackup inside the program's folder, as in the backup and restore screen.
            Dim strFolder As String = Application.StartupPath + "\DataBackup"
            Dim MyFile As String
            ' The empty branch means the folder is created only when missing.
            If System.IO.Directory.Exists(strFolder) Then
            Else
                System.IO.Directory.CreateDirectory(strFolder)
            End If


            ' The name carries only the day, and the backup uses INIT, so a second backup on the
            ' same day overwrites that day's file.
            MyFile = myDataBaseName + " " + DateTime.Now.ToString("dd-MM-yyyy") + ".bak"
            Dim pth As String = strFolder + "\" + MyFile
            SqlString = "Data Source=" + myServerName + "\sqlexpress" + ";Initial Catalog=" + myDataBaseName + ";User ID=" + myUserId + ";Password=" + myPassword + ";Timeout=30" + ";MultipleActiveResultSets=True"
            SqlCon = New SqlClient.SqlConnection(SqlString)
            ' Tries the named instance sqlexpress on myServerName first. On any open failure it
            ' retries with the bare server name.
            Try
                SqlCon.Open()
            Catch ex As Exception
                SqlString = "Data Source=" + myServerName + ";Initial Catalog=" + myDataBaseName + ";User ID=" + myUserId + ";Password=" + myPassword + ";Timeout=30" + ";MultipleActiveResultSets=True"
                SqlCon.ConnectionString = SqlString
                SqlCon.Open()
            End Try

            ' BACKUP DATABASE accepts variables for the database name and target, so both are
            ' passed as parameters. The path is resolved by the SQL Server service, on the
            ' server's machine.
            Dim sqlCmdStr As String = "backup database @DataBaseName to disk=@BackupPath with init,stats=10"
            SqlCmd = New SqlClient.SqlCommand(sqlCmdStr)
            SqlCmd.Connection = SqlCon
            SqlCmd.Parameters.AddWithValue("@DataBaseName", myDataBaseName)
            SqlCmd.Parameters.AddWithValue("@BackupPath", pth)
            ' The reader is never read; executing it is what runs the backup.
            SqlCmd.ExecuteReader()

            SqlCon.Close()
        Catch ex As Exception
            If SqlCon IsNot Nothing Then SqlCon.Close()
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Uses late-bound COM (Scripting.FileSystemObject) on the drive holding the program's folder.
    ''' The serial is converted with Hex of a Long, so 305419896 gives "12345678" and the not-ready
    ''' value -1 gives "FFFFFFFFFFFFFFFF". The result is also stored in SrlNo.
    ''' </summary>
    Public Function GetDriveSerialNumber() As String
        Dim OBJ As Object
        Dim objFSO As Object
        OBJ = CreateObject("Scripting.FileSystemObject")
        objFSO = OBJ.GetDrive(OBJ.GetDriveName(AppDomain.CurrentDomain.BaseDirectory))
        Dim serial As Long

        If objFSO.IsReady Then
            serial = objFSO.SerialNumber
        Else
            serial = -1  'return -1 if the drive doesn't exist 
        End If

        objFSO = Nothing
        OBJ = Nothing
        Dim serialHex As String
        serialHex = Hex(serial)
        SrlNo = serialHex

        Return serialHex
    End Function

    ''' <summary>
    ''' Reads the first Paramfile row and, on first run (empty SecNo), writes the serial and today's
    ''' date. It then reports demo and registration days and creates the ActivationFile table and
    ''' first row if needed. Finally it looks up the stored hardware ID for this processor.
    ''' </summary>
    Private Sub UpdateFirstTimeSoftware()
        Dim DaysAvailable As String = ""
        Dim DateWork As Date = Date.Now.Date
        Dim SecCode As String

        Dim Registered As String
        SecCode = ""
        Registered = ""
        Dim MInstallDate As String = ""
        Dim WorkUpto As String = ""
        '========================USED IN ACTIVATE SOFT, ORGNANISER LEVEL-------------------

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Paramfile", CurrConn)
        CurrDr = CurrCmd.ExecuteReader

        If CurrDr.HasRows Then
            CurrDr.Read()
            SecCode = CurrDr("SecNo").ToString
            Try
                MInstallDate = CurrDr("InstallDt").ToString
            Catch ex As Exception
                MInstallDate = CurrDr("InstallDt")
            End Try
            Try
                WorkUpto = CurrDr("WorkUpto").ToString
            Catch ex As Exception
                WorkUpto = CurrDr("WorkUpto")
                SoftExpDate = CurrDr("WorkUpto")
            End Try
            Registered = CurrDr("Registered").ToString
            If WorkUpto <> "" Then
                ' SoftExpDate is parsed from the WorkUpto text and feeds the registration
                ' countdown below.
                SoftExpDate = DateValue(WorkUpto)
            End If
        End If
        CurrDr.Close()

        If SecCode = "" Then
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            ' The UPDATE has no WHERE clause, so every Paramfile row gets the serial and install
            ' date.
            CurrCmd = New OleDbCommand("UPDATE Paramfile SET SecNo=?,InstallDt=? ", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", SrlNo)
            CurrCmd.Parameters.AddWithValue("?", CStr(DateWork))
            CurrCmd.ExecuteNonQuery()
            MInstallDate = CStr(DateValue(DateWork))
        End If


        If Registered = "" Then
            Dim RegisterDay As Integer = 60
            Dim SoftExp As DateTime = Date.Now.Date
            Dim FExpire As Integer = 0
            ' Days from today to the install date, plus 60. Installed 10 days ago gives -10 + 60 =
            ' 50, shown as "50 days". Only exactly 0 counts as expired; a negative count shows
            ' neither message.
            FExpire = DateDiff(DateInterval.Day, DateWork, DateValue(MInstallDate), _
                               FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 60
            DaysAvailable = FExpire.ToString + " days"
            If FExpire > 0 Then
                MsgBox("This is demo version. It will expire in " + DaysAvailable + ". Please REGISTER Yourself.")
            End If
            If FExpire = 0 Then
                MsgBox("This is demo version. It has been expired. Please Contect to 0000000001-John Doe.")
                DemoExpire = True
            End If
        End If

        If WorkUpto <> "" Then
            Dim Getdays As Integer = 0
            ' Days from today to SoftExpDate, plus 60. An expiry 20 days ahead gives 80 and no
            ' message; 5 days past gives 55, which is below 60 and triggers the warning.
            Getdays = DateDiff(DateInterval.Day, DateWork, DateValue(SoftExpDate), _
                               FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 60
            If Getdays < 60 Then
                MsgBox("The Registration period will expire in " & str(Getdays) & ". Please RE-REGISTER Yourself.")
            End If

            If Getdays = 0 Then
                MsgBox("Your Registration period and Grace period of 60 Days has been. Please Contect to 0000000002-Richard Roe, 0000000003-John Doe.")
                DemoExpire = True
            End If

        End If

        ''''---------------New update Activation File-----------------------------  

        ReOpenConnection()
        ' CurrConn is replaced with a fresh connection built from CurrString for the
        ' ActivationFile work.
        CurrConn = New OleDbConnection(CurrString)
        CurrConn.Open()

        ' Creates the ActivationFile schema once; the Load licence checks read its columns.
        If DoesTableExist("ActivationFile") = False Then
            CurrCmd = New OleDbCommand("CREATE TABLE ActivationFile (HardwareID VarChar(100), ActivationID VarChar(100), " + _
                                       "ActivationDate datetime, ActivationDateEncript VarChar(100), " + _
                                       "FinalDemoDate datetime, " + _
                                       "LicenceNo VarChar(20), LicenceKeyEncrypt VarChar(120), FirstLicDate datetime, " + _
                                       "VendorsName VarChar(120), ActivateUpto datetime, ActivateUptoEncript VarChar(120), " + _
                                       "GracePeriod numeric(10,0), AMCAmount numeric(10,0), " + _
                                       "KeyValue numeric(10,0), " + _
                                       "NoOfNodes numeric(4,0))", CurrConn)
            CurrCmd.ExecuteNonQuery()
        End If

        Dim CommandString As String
        CommandString = "Select * from ActivationFile"
        CurrCmd = New OleDbCommand(CommandString)
        CurrCmd.Connection = CurrConn
        CurrDr = CurrCmd.ExecuteReader
        ' First run only. With several processors, the loop leaves the last one's ProcessorID in
        ' txtHardwareID.
        If CurrDr.HasRows = False Then
            Dim searcher1 As New ManagementObjectSearcher("Select * from Win32_Processor")

            Dim obj1 As ManagementObject

            For Each obj1 In searcher1.Get
                txtHardwareID.Text = obj1("ProcessorID").ToString
            Next

            Dim Encryptnew As String
            ' Today's date is stored as plain ActivationDate and encrypted ActivationDateEncript,
            ' and FinalDemoDate is also set to today. On that day Load therefore computes
            ' TotalDays = 0 and asks for activation.
            Dim NewDate As String = Date.Now.Date
            Encryptnew = Encrypt(NewDate)

            Try
                ' A new connection is needed because the reader on the previous connection is
                ' still open.
                CurrConn = New OleDbConnection(CurrString)
                CurrConn.Open()
                Dim Hid1 As String = Encrypt(txtHardwareID.Text.Trim)
                Dim Aid1 As String = Encrypt(txtActivationID.Text.Trim)
                Dim CString1 As String = "insert into ActivationFile " + _
                                           "(HardwareID, ActivationID, ActivationDate, ActivationDateEncript, FinalDemoDate) " + _
                                           "VALUES (?, ?, ?, ?, ?)"

                CurrCmd = New OleDbCommand(CString1)
                CurrCmd.Connection = CurrConn
                CurrCmd.Parameters.AddWithValue("?", Hid1)
                CurrCmd.Parameters.AddWithValue("?", Aid1)
                CurrCmd.Parameters.AddWithValue("?", NewDate)
                CurrCmd.Parameters.AddWithValue("?", Encryptnew)
                CurrCmd.Parameters.AddWithValue("?", CStr(Date.Now.Date))
                CurrCmd.ExecuteNonQuery()
                CurrConn.Close()

                Me.Hide()

            Catch ex As Exception
                ' End stops the whole process at once, without closing forms.
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error!")
                End
            End Try
        End If

        CurrDr.Close()
        Try

            ' Reads the processor ID again for both new and existing installs. MakePassword's
            ' result goes into TextBox1, which Load later overwrites when Paramfile has a row for
            ' the company and year.
            Dim searcher As New ManagementObjectSearcher("Select * from Win32_Processor")

            Dim obj As ManagementObject

            For Each obj In searcher.Get
                txtHardwareID.Text = obj("ProcessorID").ToString
            Next

            Dim cmpkey As String = txtHardwareID.Text
            TextBox1.Text = Encryption.MakePassword(cmpkey, 659)
            ''''''''''''''-------------------Part 2--------For Existing User----------------------
            Dim ReTryPwd As String
            CurrConn = New OleDbConnection(CurrString)
            CurrConn.Open()
            Dim hid As String = Encrypt(txtHardwareID.Text.Trim)
            ' The row is matched on the encrypted hardware ID, and the only selected column is
            ' HardwareID. txtActivationID therefore receives the decrypted hardware ID, not the
            ' ActivationID column.
            ReTryPwd = "select RTRIM(HardwareID) from ActivationFile where HardwareID=? "

            CurrCmd = New OleDbCommand(ReTryPwd)
            CurrCmd.Connection = CurrConn
            CurrCmd.Parameters.AddWithValue("?", hid)
            CurrDr = CurrCmd.ExecuteReader

            If CurrDr.HasRows Then
                CurrDr.Read()

                txtActivationID.Text = Decrypt(CurrDr.GetValue(0))

            End If
            CurrDr.Close()

        Catch ex As Exception
            ' On any failure in this block the process ends immediately after the message.
            txtActivationID.Text = "obssesed"
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error!")
            End
        End Try

    End Sub

    ''' <summary>
    ''' On Yes it runs AutoBackup and then exits; on No it re-shows the form and nothing else
    ''' changes.
    ''' </summary>
    Private Sub mnuQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQuit.Click
        If MessageBox.Show("Are you sure,you want to Exit application.", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Try

            Catch ex As Exception

            End Try
            AutoBackup()
            Application.Exit()

        Else

            MyBase.Show()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Closing the main form ends the whole application, including any other open windows.
    ''' </summary>
    Private Sub MainForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Application.Exit()
    End Sub


    Private Sub mnuCascading_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCascading.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    ''' <summary>
    ''' The panel's close button takes the same confirmation, backup and exit path as the Quit menu.
    ''' </summary>
    Private Sub btnProjectClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProjectClose.Click
        Call mnuQuit_Click(sender, e)
    End Sub


    ''' <summary>
    ''' Opens a new registration form instance as an MDI child, separate from the default instance
    ''' that MeClose shows.
    ''' </summary>
    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        Dim f As New softRegistration
        f.MdiParent = Me
        f.Show()

    End Sub
End Class
