''' <summary>
''' Shown by frmGetCompanyYear.GetData once the company and year are chosen and the main
''' connection is open. It names the program and the chosen company for a moment, then opens the
''' login form (nothing else opens LoginForm) and closes. A click or a key goes on at once.
''' </summary>
Public NotInheritable Class SplashScreen

    Private GoneOn As Boolean

    Private Sub SplashScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
        lblCompany.Text = CompName
        lblYear.Text = "Financial Year " & FinYear
        GoneOn = False
        SplashTimer.Start()
    End Sub

    Private Sub SplashTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplashTimer.Tick
        GoOn()
    End Sub

    Private Sub SplashScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click, Panel1.Click, ApplicationTitle.Click, Version.Click, lblCompany.Click, lblYear.Click, lblLoading.Click
        GoOn()
    End Sub

    Private Sub SplashScreen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        GoOn()
    End Sub

    ''' <summary>Opens the login form once and closes the splash.</summary>
    Private Sub GoOn()
        If GoneOn Then Exit Sub
        GoneOn = True
        SplashTimer.Stop()
        LoginForm.Show()
        Me.Close()
    End Sub

End Class
