''' <summary>
''' Registration form, shown by the licence checks of MainForm_Load (as a dialog when the demo is
''' not yet activated, else beside MainForm) and by the Register button as an MDI child. It takes a
''' licence number and key. This program has no key that is valid: every key is refused and
''' nothing is written to ActivationFile or ParamFile.
''' </summary>
Public Class softRegistration

    Private Sub softRegistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtCompany.Text = CompName
        txtLicenceNo.Text = ""
        txtLicenceKey.Text = ""
    End Sub

    Private Sub txtLicenceNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLicenceNo.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtLicenceKey.Focus()
        End If
    End Sub

    Private Sub cmdRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegister.Click
        If Trim(txtLicenceNo.Text) = "" Then
            MsgBox("Please enter the licence number.")
            txtLicenceNo.Focus()
            Exit Sub
        ElseIf Trim(txtLicenceKey.Text) = "" Then
            MsgBox("Please enter the licence key.")
            txtLicenceKey.Focus()
            Exit Sub
        End If
        ' No key is accepted, and nothing is saved.
        MsgBox("Invalid licence key. The software is not registered.", MsgBoxStyle.Exclamation, "Registration")
        txtLicenceKey.Text = ""
        txtLicenceKey.Focus()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

End Class
