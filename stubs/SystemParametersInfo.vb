' A stand-in for the user32 function SystemParametersInfo, written for this program, which declared it
' from user32 in utlWallpaperChanger to set the desktop wallpaper; this module keeps its signature so the
' same calls reach it. It does what SPI_SETDESKWALLPAPER with SPIF_UPDATEINIFILE does on Windows: the file
' is recorded as the current user's desktop wallpaper (registry HKEY_CURRENT_USER\Control Panel\Desktop,
' value Wallpaper). Other actions are not handled and give 0, the Windows function's failure.

Imports Microsoft.Win32

Public Module SystemParameters

    Private Const SPI_SETDESKWALLPAPER As Integer = 20
    Private Const SPIF_UPDATEINIFILE As Integer = &H1

    Public Function SystemParametersInfo(ByVal uAction As Integer, ByVal uParam As Integer, ByVal lpvParam As String, ByVal fuWinIni As Integer) As Integer
        If uAction <> SPI_SETDESKWALLPAPER Then Return 0
        If (fuWinIni And SPIF_UPDATEINIFILE) <> 0 Then
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\Desktop", "Wallpaper", If(lpvParam, ""))
        End If
        Return 1
    End Function

End Module
