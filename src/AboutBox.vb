''' <summary>
''' Exit > About. Shows the program's name, its version and its company. The version is the
''' executable's last write time, the same text MainForm puts in its status bar (Ver).
''' </summary>
Public Class AboutBox

    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title, product and company come from the assembly's own attributes.
        Dim ApplicationTitle As String
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = "About " & ApplicationTitle
        lblProductName.Text = My.Application.Info.ProductName
        lblVersion.Text = "Version : " & System.IO.File.GetLastWriteTime(Application.ExecutablePath)
        lblCompanyName.Text = My.Application.Info.CompanyName
        txtDescription.Text = My.Application.Info.Description
        If txtDescription.Text = "" Then txtDescription.Text = "Accounting, stock and GST returns for jewellers."
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

End Class
