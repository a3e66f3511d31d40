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
