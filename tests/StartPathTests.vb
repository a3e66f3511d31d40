''' <summary>The start path: company list, login, MainForm with its licence checks in force.</summary>
Public Class StartPathTests

    <Fact>
    Public Sub J01_CompanyListShowsTheDemoCompanyAndChoosingItLeadsToTheLogin()
        Ui.Run(Sub()
                   Session.MakeDatabases()
                   Dim f As New frmGetCompanyYear
                   f.Show()
                   Ui.Pump()
                   Assert.Equal("DEMO JEWELLERS", f.dgvCompany(0, 0).Value)
                   Assert.Equal("20262027", f.dgvCompany(1, 0).Value)
                   f.dgvCompany.CurrentCell = f.dgvCompany(0, 0)
                   f.cmdOk.PerformClick()
                   Ui.Pump()
                   Assert.Equal("001", CompCode)
                   Assert.Equal("2627", FinYear)
                   ' The demo expiry date has passed: the check stays in force and says so.
                   Assert.Contains(Messages, Function(m) m.StartsWith("Demo Expired!"))
                   Assert.Equal("Y", DemoExpire)
                   Dim ini As String = GetString("Data 001 2627", "Path", "", Application.StartupPath & "\CONFIG.INI")
                   Assert.EndsWith(".mdb", ini)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub J02_ACompanyWhoseDatabaseCannotBeOpenedIsPointedAtItsFile()
        Ui.Run(Sub()
                   Session.MakeDatabases()
                   Dim real As String = ""
                   Dim temp = Session.Db("OleDbConnection", "Provider=Microsoft.Jet.OLEDB.4.0;data source=" & Session.ProgramFolder() & "Temp.mdb")
                   temp.Open()
                   real = Session.Db("OleDbCommand", "Select DatabaseName from MyCompany", temp).ExecuteScalar()
                   Session.Db("OleDbCommand", "UPDATE MyCompany SET DatabaseName='" & real & ".moved'", temp).ExecuteNonQuery()
                   temp.Close()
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
                   Assert.Contains("frmLocate", Ui.ModalForms)
                   temp.Open()
                   Assert.Equal(real, Session.Db("OleDbCommand", "Select DatabaseName from MyCompany", temp).ExecuteScalar())
                   temp.Close()
                   Assert.Equal(real, GetString("Data 001 2627", "Path", "", Application.StartupPath & "\CONFIG.INI"))
                   ' The licence's own check follows: no finish date is on record, so it says the AMC is overdue.
                   Assert.Contains(Ui.Messages, Function(m) m.Contains("A M C is overdue"))
                   Ui.CloseAll()
               End Sub)
    End Sub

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
                   Assert.Empty(Messages)
                   f.cboUser.Text = "ADMIN"
                   f.txtPass.Text = "wrong"
                   f.cmdOk.PerformClick()
                   Assert.Contains("Invalid User Name / Password.", Messages)
                   Assert.False(Application.OpenForms.OfType(Of MainForm)().Any())
                   f.txtPass.Text = "admin"
                   f.cmdOk.PerformClick()
                   Ui.Pump()
                   Assert.Equal("Administrator", UserStatus)
                   Dim main As MainForm = Application.OpenForms.OfType(Of MainForm)().Single()
                   ' Not registered: the menus are hidden and the registration form is offered.
                   Assert.True(main.btnRegister.Visible)
                   Assert.Contains("softRegistration", ModalForms)
                   Ui.CloseAll()
               End Sub)
    End Sub
End Class
