' Backs up or restores a database from a form prefilled with the shared connection values (server,
' user, password, database name). Every SQL connection tries "<server>\sqlexpress" first and, if
' opening fails, retries with the bare server name; the string that opened is left in the shared
' SqlString. A backup copies and zips the file for an ACCESS database, or runs BACKUP DATABASE to
' a .bak and zips that for SQL or SQLEXPRESS. A restore connects to master and hands the chosen
' string to RestoreDatabase. A timer advances the progress bar and closes the form when the bar
' reaches 100.
Imports System.IO
Imports System.Data.SqlClient
Public Class frmBackupRestore
    Dim Cdt, DayName As String
    Dim BackupName As String
    Dim FolderName As String
    Dim FullBackup As String
    Private Sub frmBackupRestore_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If ScreenResOK = True Then
            Center_Form()
        Else
            AutoScroll = True
            AutoSize = True
            AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        txtServerName.Text = myServerName
        txtUserName.Text = myUserId
        txtPass.Text = myPassword
        cmbAuthMethod.Text = "SQL Server Authentication"
        cmbDatabaseName.Text = myDataBaseName

        ' Backups default to a DataBackup folder beside the executable, which is created here when
        ' absent, so the default path always exists once the form has loaded.
        FolderName = Application.StartupPath & "\DataBackup"
        If (Directory.Exists(FolderName)) Then
        Else
            Directory.CreateDirectory(FolderName)
        End If
        ' The default name is "<database> dd-MM-yyyy"; the backup and restore routines add ".bak"
        ' or ".Zip" to it, so both must be given the same name to match.
        txtBackupFileName.Text = myDataBaseName & " " & DateTime.Now.ToString("dd-MM-yyyy")
        txtBackupPath.Text = FolderName
    End Sub
    Public Sub Center_Form()
        Dim w As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' The height is the working area less 15 percent, so a 1000-pixel area gives 850, and a
        ' 400-pixel panel is placed with its top at (850 - 400) / 2 = 225.
        Dim h As Integer = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * (0.15))
        Me.WindowState = FormWindowState.Maximized
        Me.Panel1.Left = (w - Me.Panel1.Width) / 2
        Me.Panel1.Top = (h - Me.Panel1.Height) / 2
    End Sub
    Private Sub btnBackup_Click(sender As Object, e As EventArgs) Handles btnBackup.Click
        BackupData()
    End Sub
    Private Sub GetDatabase()
        Dim ServerPath As String
        ServerPath = myServerName & "\sqlexpress"
        SqlString = "Data Source=" & ServerPath & ";Initial Catalog=" & myDataBaseName & ";User ID=" & myUserId & ";Password=" & myPassword & ";Timeout=30;MultipleActiveResultSets=True"
        SqlCon = New SqlConnection(SqlString)
        Try
            SqlCon.Open()
        Catch ex As Exception
            SqlString = "Data Source=" & myServerName & ";Initial Catalog=" & myDataBaseName & ";User ID=" & myUserId & ";Password=" & myPassword & ";Timeout=30;MultipleActiveResultSets=True"
            SqlCon.ConnectionString = SqlString
            SqlCon.Open()
        End Try

        cmbDatabaseName.Items.Clear()
        ' Column 0 of sysdatabases is the database name, so the combo lists every database on the
        ' server in name order.
        Dim SqlCmd1 As New SqlCommand("Select * from Sysdatabases Order By Name", SqlCon)
        Dim dr As SqlDataReader = SqlCmd1.ExecuteReader()
        While dr.Read
            cmbDatabaseName.Items.Add(dr(0))
        End While
        dr.Close()
        SqlCon.Close()
    End Sub
    Public Function BackupData()
        Dim ZipFolderName As String
        Dim MyDataFileName = MainData
        Timer1.Enabled = True

        ' The shared connection is opened if it is closed, whichever database type follows; it is
        ' not closed again here.
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If

        If DatabaseType = "ACCESS" Then
            Dim Ext = Path.GetExtension(MyDataFileName)
            Dim FileName = Path.GetFileName(MyDataFileName)
            Dim FileWithoutExt = Path.GetFileNameWithoutExtension(MyDataFileName)
            Dim Root = Path.GetPathRoot(MyDataFileName)

            Dim MyNewFile As String

            ' The copy goes into the backup folder as "<database file> dd-MM-yyyy" and is zipped
            ' beside itself, as the SQL branch zips its .bak; the unzipped copy is then deleted.
            MyNewFile = txtBackupPath.Text & "\" & Path.GetFileName(txtBackupFileName.Text)
            FileCopy(MainData, MyNewFile)

            ZipFolderName = MyNewFile & ".Zip"
            ' The previous zip of the same name is removed first, so a second backup on the same
            ' day replaces the earlier one.
            IO.File.Delete(ZipFolderName)
            Try
                clsZip.ZipIT(MyNewFile, ZipFolderName)
                ' The plain copy is deleted only when zipping succeeds; if ZipIT throws, the
                ' unzipped copy stays in the backup folder.
                IO.File.Delete(MyNewFile)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If

        If DatabaseType = "SQL" Or DatabaseType = "SQLEXPRESS" Then
            Try
                Dim ServerPath As String
                ServerPath = myServerName & "\sqlexpress"
                ' Unlike GetDatabase, this connection takes the database, user and password from
                ' the form fields, so edits made on the form apply to the backup.
                SqlString = "Data Source=" & ServerPath & ";Initial Catalog=" & cmbDatabaseName.Text & ";User ID=" & txtUserName.Text & ";Password=" & txtPass.Text & ";Timeout=30;MultipleActiveResultSets=True"
                SqlCon = New SqlConnection(SqlString)
                Try
                    SqlCon.Open()
                Catch ex As Exception
                    SqlString = "Data Source=" & myServerName & ";Initial Catalog=" & cmbDatabaseName.Text & ";User ID=" & txtUserName.Text & ";Password=" & txtPass.Text & ";Timeout=30;MultipleActiveResultSets=True"
                    SqlCon.ConnectionString = SqlString
                    SqlCon.Open()
                End Try
                ' With folder "C:\App\DataBackup" and name "Sales", the backup goes to
                ' "C:\App\DataBackup\Sales.bak" and the zip to "C:\App\DataBackup\Sales.Zip".
                BackupName = txtBackupPath.Text & "\" & txtBackupFileName.Text & ".bak"
                ' WITH INIT overwrites any backup sets already in the file, and STATS=10 has the
                ' server report progress at every 10 percent.
                Dim Str = "backup database @DatabaseName to disk=@BackupPath with init,stats=10"
                SqlCmd = New SqlCommand(Str)
                SqlCmd.Connection = SqlCon
                SqlCmd.Parameters.AddWithValue("@DatabaseName", cmbDatabaseName.Text)
                SqlCmd.Parameters.AddWithValue("@BackupPath", BackupName)
                SqlCmd.ExecuteReader()
                SqlCon.Close()
                MsgBox("Backup Complete.")
                ' The .bak is zipped but not deleted, unlike the ACCESS copy, so both files remain
                ' in the folder.
                ZipFolderName = txtBackupPath.Text & "\" & txtBackupFileName.Text & ".Zip"
                IO.File.Delete(ZipFolderName)
                Try
                    clsZip.ZipIT(BackupName, ZipFolderName)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If


        Timer1.Enabled = False
        ' The function has no declared type, so it returns Object, and it returns True on every
        ' path, including after an error.
        Return True
    End Function
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' From 0, the bar reaches 100 after 50 ticks. The work runs on the UI thread, so ticks are
        ' handled only while a message box is pumping messages.
        ProgressBar1.Value += 2
        If ProgressBar1.Value = 100 Then
            Timer1.Dispose()
            Me.Close()
        End If
    End Sub
    Private Sub btnRestore_Click(sender As Object, e As EventArgs) Handles btnRestore.Click
        Timer1.Enabled = True
        Try
            Dim ServerPath As String
            ServerPath = myServerName & "\sqlexpress"
            ' The restore connects to master, since a database cannot be replaced while it is the
            ' connection's current catalog.
            SqlString = "Data Source=" & ServerPath & ";Initial Catalog=master;User ID=" & txtUserName.Text & ";Password=" & txtPass.Text & ";Timeout=30;MultipleActiveResultSets=True"
            SqlCon = New SqlConnection(SqlString)
            Try
                ' This open only chooses the working connection string; RestoreDatabase opens a
                ' connection of its own with the string passed to it.
                SqlCon.Open()
            Catch ex As Exception
                SqlString = "Data Source=" & myServerName & ";Initial Catalog=master;User ID=" & txtUserName.Text & ";Password=" & txtPass.Text & ";Timeout=30;MultipleActiveResultSets=True"
                SqlCon.ConnectionString = SqlString
                SqlCon.Open()
            End Try
            BackupName = txtBackupPath.Text & "\" & txtBackupFileName.Text & ".bak"

            RestoreDatabase(BackupName, cmbDatabaseName.Text, SqlString)
            MsgBox("Restore Complete.")
            ' The timer is disabled only on success; after an error it keeps running, and the form
            ' closes once the bar reaches 100.
            Timer1.Enabled = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' WITH REPLACE overwrites an existing database of that name. Errors are passed back to the
    ''' caller, which shows them and does not report the restore complete.
    ''' </summary>
    Public Sub RestoreDatabase(backupFilePath As String, databaseName As String, connectionString As String)
        Try
            ' The Using blocks dispose the command and the connection even when the restore
            ' throws.
            Using conn As New SqlConnection(connectionString)
                conn.Open()

                Dim sql As String = "RESTORE DATABASE @DatabaseName FROM DISK = @BackupPath WITH REPLACE"

                Using cmd As New SqlCommand(sql, conn)
                    cmd.Parameters.AddWithValue("@DatabaseName", databaseName)
                    cmd.Parameters.AddWithValue("@BackupPath", backupFilePath)
                    cmd.ExecuteNonQuery()
                End Using

                ' The caller shows its own "Restore Complete." afterwards, so a successful restore
                ' produces two messages.
                MessageBox.Show("Database restored successfully!")
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub
End Class
