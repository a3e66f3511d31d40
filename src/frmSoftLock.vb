''' <summary>
''' Hot Keys > SoftwareLock, shown only to the vendor's own level. It belongs to the vendor's
''' licence machinery, which this program does not carry: every key is refused and nothing is
''' written.
''' </summary>
Public Class frmSoftLock

    Private Sub frmSoftLock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtKey.Clear()
        txtKey.Focus()
    End Sub

    Private Sub txtKey_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKey.KeyPress
        If e.KeyChar = Chr(13) Then cmdOk.Focus()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        MsgBox("Invalid key. Nothing has been changed.")
        txtKey.Clear()
        txtKey.Focus()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

End Class
