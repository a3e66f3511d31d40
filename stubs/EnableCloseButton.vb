' A stand-in for EnableCloseButton, the user32 helper (GetSystemMenu / EnableMenuItem on the
' window menu's Close item) that MainForm_Load calls as EnableCloseButton(Me.Handle.ToInt32, False)
' to grey the close box of the title bar. Written for this program. Under Mono the title bar and
' its close box belong to the X window manager and there is no window menu to change, so this
' leaves the window as it is.

Public Module CloseButton

    Public Sub EnableCloseButton(ByVal hWnd As Integer, ByVal Enable As Boolean)
    End Sub

End Module
