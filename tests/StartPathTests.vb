''' <summary>The start path: company list, login, MainForm with its licence checks in force.</summary>
Public Class StartPathTests

    ''' <summary>
    ''' Ui.Run clears Messages, ModalForms and OnModal before these steps. Only MakeDatabases runs,
    ''' not Session.Start, so CompCode and FinYear can come only from choosing the company on the
    ''' form.
    ''' </summary>
    <Fact>
    Public Sub J01_CompanyListShowsTheDemoCompanyAndChoosingItLeadsToTheLogin()
        Ui.Run(Sub()
                   Session.MakeDatabases()
                   Dim f As New frmGetCompanyYear
                   f.Show()
                   Ui.Pump()
                   ' Column 0 holds the company name and column 1 its year pair, both from the
                   ' MyCompany row that MakeDatabases seeds from the shipped Temp.sql.
                   Assert.Equal("DEMO JEWELLERS", f.dgvCompany(0, 0).Value)
                   Assert.Equal("20262027", f.dgvCompany(1, 0).Value)
                   ' OK acts on the current cell's row, so row 0 is selected first.
                   f.dgvCompany.CurrentCell = f.dgvCompany(0, 0)
                   f.cmdOk.PerformClick()
                   Ui.Pump()
                   ' The grid's eight-digit "20262027" must become FinYear "2627", its four-digit
                   ' form.
                   Assert.Equal("001", CompCode)
                   Assert.Equal("2627", FinYear)
                   ' The demo expiry date has passed: the check stays in force and says so.
                   Assert.Contains(Messages, Function(m) m.StartsWith("Demo Expired!"))
                   Assert.Equal("Y", DemoExpire)
                   ' The section key has the same "Data " & CompCode & " " & FinYear form that
                   ' Session.Start writes. The value must end in ".mdb" because MakeDatabases
                   ' names each company file Demo<process id>_<count>.mdb.
                   Dim ini As String = GetString("Data 001 2627", "Path", "", Application.StartupPath & "\CONFIG.INI")
                   Assert.EndsWith(".mdb", ini)
                   ' CloseAll disposes every form except the MainForm held by Ui.Menu.
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' The company list is pointed at a file that does not exist. Choosing the company should then
    ''' raise frmLocate, which OnModal answers with the real path.
    ''' </summary>
    <Fact>
    Public Sub J02_ACompanyWhoseDatabaseCannotBeOpenedIsPointedAtItsFile()
        Ui.Run(Sub()
                   Session.MakeDatabases()
                   Dim real As String = ""
                   Dim temp = Session.Db("OleDbConnection", "Provider=Microsoft.Jet.OLEDB.4.0;data source=" & Session.ProgramFolder() & "Temp.mdb")
                   temp.Open()
                   real = Session.Db("OleDbCommand", "Select DatabaseName from MyCompany", temp).ExecuteScalar()
                   ' Appending ".moved" breaks the stored path, while real keeps the true one.
                   Session.Db("OleDbCommand", "UPDATE MyCompany SET DatabaseName='" & real & ".moved'", temp).ExecuteNonQuery()
                   temp.Close()
                   ' The watcher calls this after its tick ends, once for each unhandled modal
                   ' form. A cast failure is stored as ModalFailure, and Ui.Run rethrows it after
                   ' the steps.
                   Ui.OnModal = Sub(d)
                                    Dim locate = CType(d, frmLocate)
                                    locate.txtPath.Text = real
                                    locate.cmdOK.PerformClick()
                                End Sub
                   Dim f As New frmGetCompanyYear
                   f.Show()
                   Ui.Pump()
                   f.dgvCompany.CurrentCell = f.dgvCompany(0, 0)
                   f.cmdOk.PerformClick()
                   Ui.Pump()
                   ' ModalForms records each form's Name in the order the watcher met it.
                   Assert.Contains("frmLocate", Ui.ModalForms)
                   ' temp was closed before the click, so it is reopened to read what frmLocate
                   ' stored.
                   temp.Open()
                   Assert.Equal(real, Session.Db("OleDbCommand", "Select DatabaseName from MyCompany", temp).ExecuteScalar())
                   temp.Close()
                   Assert.Equal(real, GetString("Data 001 2627", "Path", "", Application.StartupPath & "\CONFIG.INI"))
                   ' The licence's own check follows: no finish date is on record, so it says the AMC is overdue.
                   Assert.Contains(Ui.Messages, Function(m) m.Contains("A M C is overdue"))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' MyCompany is emptied, and utlCompanySetup adds a company from a Company.sql copied into the
    ''' program's Data folder. The Finally puts back the shipped row and deletes that copy whether
    ''' the test passes or fails.
    ''' </summary>
    <Fact>
    Public Sub J03_AddCompanyOnAnEmptyListMakesTheCompanyAndChoosingItReachesTheLogin()
        Ui.Run(Sub()
                   Session.MakeDatabases()
                   ' The program's folder holds the shipped SQL in Data, as src does.
                   Dim shipped As String = IO.Path.Combine(Session.ProgramFolder(), "Data", "Company.sql")
                   ' Passing True overwrites a copy left behind by an earlier run.
                   IO.File.Copy(IO.Path.Combine(Session.DataDir, "Company.sql"), shipped, True)
                   Dim temp = Session.Db("OleDbConnection", "Provider=Microsoft.Jet.OLEDB.4.0;data source=" & Session.ProgramFolder() & "Temp.mdb")
                   temp.Open()
                   Session.Db("OleDbCommand", "DELETE FROM MyCompany", temp).ExecuteNonQuery()
                   Try
                       Ui.OnModal = Sub(d)
                                        Dim s = CType(d, utlCompanySetup)
                                        Assert.False(s.txtCompany.ReadOnly)
                                        s.txtCompany.Text = "NEW GEMS"
                                        s.txtAddress.Text = "7 GEM LANE"
                                        ' The dates 1 Apr 2027 to 31 Mar 2028 are expected to show
                                        ' as "20272028" in the grid and to give FinYear "2728".
                                        s.dtpStartDate.Value = New Date(2027, 4, 1)
                                        s.dtpEndDate.Value = New Date(2028, 3, 31)
                                        s.cmdSave.PerformClick()
                                    End Sub
                       Dim f As New frmGetCompanyYear
                       f.Show()
                       Ui.Pump()
                       f.cmdAddCompany.PerformClick()
                       ' This is checked right after the click with no Pump, so the new row must
                       ' already be in the grid when the click returns.
                       Assert.Equal({"NEW GEMS", "20272028"}, {f.dgvCompany(0, 0).Value, f.dgvCompany(1, 0).Value})
                       f.dgvCompany.CurrentCell = f.dgvCompany(0, 0)
                       f.cmdOk.PerformClick()
                       ' The demo's checks stay in force for it.
                       Assert.Contains(Messages, Function(m) m.StartsWith("Demo Expired!"))
                       Assert.Equal({"001", "2728"}, {CompCode, FinYear})
                       ' Scalar reads through CurrConn, so the address must be in the database the
                       ' program opened for the chosen company.
                       Assert.Equal("7 GEM LANE", Session.Scalar("SELECT Company_Address FROM Paramfile WHERE Financial_Year='2728'"))
                       Assert.EndsWith(".mdb", GetString("Data 001 2728", "Path", "", Application.StartupPath & "\CONFIG.INI"))
                       ' LoginForm may appear only after further events, so the test pumps for up
                       ' to 5000 ms before asserting.
                       Dim wait = Stopwatch.StartNew()
                       While Not Application.OpenForms.OfType(Of LoginForm)().Any() AndAlso wait.ElapsedMilliseconds < 5000
                           Ui.Pump()
                       End While
                       Assert.True(Application.OpenForms.OfType(Of LoginForm)().Any())
                   Finally
                       ' The company list as shipped, for the tests that follow.
                       Dim seed As String = IO.File.ReadAllText(IO.Path.Combine(Session.DataDir, "Temp.sql"))
                       If temp.State = ConnectionState.Closed Then temp.Open()
                       Session.Db("OleDbCommand", "DELETE FROM MyCompany", temp).ExecuteNonQuery()
                       ' Temp.sql is run as one command from its first "INSERT INTO MyCompany" to
                       ' the end of the file.
                       Session.Db("OleDbCommand", seed.Substring(seed.IndexOf("INSERT INTO MyCompany")), temp).ExecuteNonQuery()
                       temp.Close()
                       IO.File.Delete(shipped)
                       Ui.CloseAll()
                   End Try
               End Sub)
    End Sub

    ''' <summary>
    ''' UserStatus is blanked and any MainForm disposed, so that a new status and a new MainForm can
    ''' come only from this login.
    ''' </summary>
    <Fact>
    Public Sub J04_LoginRefusesAWrongPasswordAndOpensMainFormWithItsLicenceChecksInForce()
        Ui.Run(Sub()
                   Session.Start()
                   UserStatus = ""
                   For Each m In Application.OpenForms.OfType(Of MainForm)().ToList()
                       m.Dispose()
                   Next
                   Dim f As New LoginForm
                   f.Show()
                   Ui.Pump()
                   f.cboUser.Text = ""
                   f.txtPass.Text = "admin"
                   f.cmdOk.PerformClick()
                   ' Messages holds every message box the watcher answered, so an empty list means
                   ' the blank user name raised no box.
                   Assert.Empty(Messages)
                   f.cboUser.Text = "ADMIN"
                   f.txtPass.Text = "wrong"
                   f.cmdOk.PerformClick()
                   Assert.Contains("Invalid User Name / Password.", Messages)
                   ' A refused password must leave MainForm unopened.
                   Assert.False(Application.OpenForms.OfType(Of MainForm)().Any())
                   f.txtPass.Text = "admin"
                   f.cmdOk.PerformClick()
                   Ui.Pump()
                   Assert.Equal("Administrator", UserStatus)
                   ' Single holds because earlier MainForms were disposed before the login.
                   Dim main As MainForm = Application.OpenForms.OfType(Of MainForm)().Single()
                   ' Not registered: the menus are hidden and the registration form is offered.
                   Assert.True(main.btnRegister.Visible)
                   ' No OnModal is set here, so the watcher closed softRegistration with Cancel
                   ' after recording its name.
                   Assert.Contains("softRegistration", ModalForms)
                   Ui.CloseAll()
               End Sub)
    End Sub
End Class
