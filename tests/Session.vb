Imports System.Globalization
Imports System.Threading

''' <summary>
''' A session as the program leaves it behind its start-up checks: fresh databases made from the shipped
''' SQL (src/Data), the company chosen as GetData does, the ordinary user logged in as LoginForm does and
''' the parameters loaded by LoadParameters.
''' </summary>
Friend Module Session
    Public ReadOnly DataDir As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "src", "Data"))
    Private Fresh As Integer

    ''' <summary>The folder the program takes as its SoftwarePath (the text before "bin").</summary>
    Public Function ProgramFolder() As String
        Dim p As String = Application.StartupPath
        Return p.Substring(0, p.IndexOf("bin"))
    End Function

    Public Sub UseCulture()
        Dim c As New CultureInfo("en-US")
        c.DateTimeFormat.ShortDatePattern = "M/d/yyyy"
        Thread.CurrentThread.CurrentCulture = c
    End Sub

    Private Sub RunSql(ByVal file As String, ByVal sqlFile As String, Optional ByVal extra As String = "")
        Dim psi As New ProcessStartInfo("sqlite3", "-bail """ & file & """")
        psi.UseShellExecute = False
        psi.RedirectStandardInput = True
        psi.RedirectStandardError = True
        Dim p As Process = Process.Start(psi)
        p.StandardInput.Write(IO.File.ReadAllText(sqlFile))
        p.StandardInput.Write(extra)
        p.StandardInput.Close()
        Dim err As String = p.StandardError.ReadToEnd()
        p.WaitForExit()
        If p.ExitCode <> 0 Then Throw New Exception("sqlite3: " & err)
    End Sub

    ''' <summary>Makes a new Temp.mdb and a new company database, and points the program at them.</summary>
    Public Sub MakeDatabases()
        UseCulture()
        Fresh += 1
        Dim folder As String = ProgramFolder()
        IO.Directory.CreateDirectory(IO.Path.Combine(folder, "Data"))
        Dim company As String = IO.Path.Combine(folder, "Data", "Demo" & Process.GetCurrentProcess().Id & "_" & Fresh & ".mdb")
        Dim temp As String = IO.Path.Combine(folder, "Temp.mdb")
        If CurrConn IsNot Nothing Then CurrConn.Close()
        If IO.File.Exists(company) Then IO.File.Delete(company)
        RunSql(company, IO.Path.Combine(DataDir, "Company.sql"))
        If Fresh = 1 Then
            If IO.File.Exists(temp) Then IO.File.Delete(temp)
            RunSql(temp, IO.Path.Combine(DataDir, "Temp.sql"))
        End If
        ' The company list points at the new company database, as utlCompanySetup or frmLocate would.
        Dim cn = Db("OleDbConnection", "Provider=Microsoft.Jet.OLEDB.4.0;data source=" & temp)
        cn.Open()
        Dim cmd = Db("OleDbCommand", "UPDATE MyCompany SET DatabaseName=?", cn)
        cmd.Parameters.AddWithValue("?", company)
        cmd.ExecuteNonQuery()
        cn.Close()
    End Sub

    ''' <summary>Fresh databases and a session as GetData, LoginForm and LoadParameters leave it.</summary>
    Public Sub Start()
        MakeDatabases()
        Dim folder As String = ProgramFolder()
        SoftwarePath = folder
        ApplPath = Application.StartupPath & "\"
        xReportPath = SoftwarePath & "Reports\"
        TempData = SoftwarePath & "Temp.mdb"
        TempDataString = "Provider=Microsoft.Jet.OLEDB.4.0;data source=" & TempData
        TCn = Db("OleDbConnection", TempDataString)
        TCn.Open()
        Dim cmd = Db("OleDbCommand", "Select * from MyCompany", TCn)
        Dim dr = cmd.ExecuteReader()
        dr.Read()
        CompCode = dr("Company_Code").ToString
        CompName = dr("Company_Name").ToString
        FinYear = dr("ShortYear").ToString
        DatabaseType = UCase(dr("DatabaseType").ToString)
        MainData = dr("DatabaseName").ToString
        dr.Close()
        SysDateFormate = "A"
        WriteString("Data " & CompCode & " " & FinYear, "Path", MainData, Application.StartupPath & "\CONFIG.INI")
        ReOpenConnection()
        UserName = "ADMIN"
        UserStatus = "Administrator"
        ' What an earlier test's screens left in the program's shared values goes, as at a new start.
        DirectPrint = False
        FormClose = False
        BillLedger = False
        LoadParameters(CompCode, FinYear)
    End Sub

    ''' <summary>
    ''' One of the program's data classes (its System.Data.OleDb, which the test assembly also sees
    ''' in System.Data under the same names).
    ''' </summary>
    Public Function Db(ByVal typeName As String, ByVal ParamArray args() As Object) As Object
        Return Activator.CreateInstance(GetType(MainModule).Assembly.GetType("System.Data.OleDb." & typeName), args)
    End Function

    ''' <summary>A value read from the company database with the program's own connection.</summary>
    Public Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Dim cmd = Db("OleDbCommand", sql, CurrConn)
        For Each v In values
            cmd.Parameters.AddWithValue("?", v)
        Next
        Return cmd.ExecuteScalar()
    End Function

    ''' <summary>Rows read from the company database.</summary>
    Public Function Rows(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Dim cmd = Db("OleDbCommand", sql, CurrConn)
        For Each v In values
            cmd.Parameters.AddWithValue("?", v)
        Next
        Dim t As New DataTable
        Dim da = Db("OleDbDataAdapter", cmd)
        da.Fill(t)
        Return t
    End Function
End Module
