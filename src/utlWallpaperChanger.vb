' Lets the user pick an image, preview it, and apply it either as the Windows desktop wallpaper or
' as the background of MainForm with a tile, center or stretch layout. On load, the stored file
' name and layout code are read from the ParamFile table into the text box, radio buttons and
' preview. Saving writes them back to the same table. The shared CurrConn, CurrCmd and CurrDr
' objects are reused for both database trips, and the connection is opened only when it is closed.
' Setting the desktop wallpaper calls SystemParametersInfo twice: once with a bitmap copy of the
' preview, then with the chosen file path itself.
Imports System.Runtime.InteropServices 'for calling API functions

Public Class utlWallpaperChanger

    Private Const SPI_SETDESKWALLPAPER As Integer = 20
    Private Const SPIF_UPDATEINIFILE As Integer = &H1
    Private Const SPIF_SENDWININICHANGE As Integer = &H2
    Private Const WallpaperFile As String = "abc.bmp"

    Private Sub utlWallpaperChanger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM ParamFile ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        Dim imgType As Integer
        If CurrDr.HasRows Then
            ' Only the first row is read, so ParamFile acts as a single settings row.
            CurrDr.Read()
            txtWallpaper.Text = CurrDr("ImageFileName").ToString
            ' Val returns 0 for an empty or non-numeric value, so a missing ImageType leaves
            ' imgType at 0.
            imgType = CInt(Val(CurrDr("ImageType").ToString))
        End If
        If Not CurrDr.IsClosed Then CurrDr.Close()
        ' A 0 (no row, or no usable ImageType) falls back to 1, which is tile. A stored 2 checks
        ' rbt2 for center. Any value outside 1 to 3 leaves every radio button as the designer set
        ' it.
        If imgType = 0 Then imgType = 1
        If imgType = 1 Then rbt1.Checked = True
        If imgType = 2 Then rbt2.Checked = True
        If imgType = 3 Then rbt3.Checked = True
        PictureBox1.ImageLocation = txtWallpaper.Text
    End Sub
    Declare Function GetWindowsDirectory Lib "kernel32" Alias "GetWindowsDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Long) As Long

    Friend Sub SetWallpaper(ByVal img As Image)
        ' The copy always goes to the same file name in the user's Pictures folder, so each call
        ' overwrites the previous copy.
        Dim wallpaperPath As String = My.Computer.FileSystem.CombinePath(My.Computer.FileSystem.SpecialDirectories.MyPictures, utlWallpaperChanger.WallpaperFile)

        Try
            'Save the file as Bmp so the proper extension is set
            img.Save(wallpaperPath, System.Drawing.Imaging.ImageFormat.Bmp)

            'Set the wallpaper by using Windows API 
            SystemParametersInfo(utlWallpaperChanger.SPI_SETDESKWALLPAPER, 0, wallpaperPath, _
            utlWallpaperChanger.SPIF_SENDWININICHANGE Or utlWallpaperChanger.SPIF_UPDATEINIFILE)
        Catch ex As Exception
            'Something went wrong, show error
            MsgBox("There was an error setting the wallpaper: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Unlike SetWallpaper, this passes the caller's path straight through and sets only the
    ''' update-profile flag, without the broadcast flag. Any exception is turned into False.
    ''' </summary>
    Public Function SetDesktop(ByVal strFilename As String) As Boolean
        Try
            ' Windows reports failure through the return value rather than an exception, so True
            ' means the call returned nonzero.
            Return SystemParametersInfo(SPI_SETDESKWALLPAPER, 0, strFilename, SPIF_UPDATEINIFILE) <> 0
        Catch
            Return False
        End Try
    End Function

    Private Sub btsetwallpaper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btsetwallpaper.Click
        If PictureBox1.Image Is Nothing OrElse txtWallpaper.Text.Trim() = "" Then
            MessageBox.Show("No picture is loaded.", "Set Wallpaper", _
                MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' SetWallpaper runs first and shows its own errors. SetDesktop runs last, so the wallpaper
        ' ends up pointing at the path in the text box rather than the bitmap copy.
        SetWallpaper(PictureBox1.Image)
        If Not SetDesktop(txtWallpaper.Text) Then
            MessageBox.Show("The wallpaper could not be changed.", "Set Wallpaper", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        MessageBox.Show("Wallpaper has been changed", "Set Wallpaper", _
            MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub btnBrowseFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseFile.Click
        OpenFileDialog1.InitialDirectory = "c:\"
        OpenFileDialog1.Filter = "JPG|*.jpg|Bitmap|*.bmp|PNG Files|*.png|All Files|*.*"
        Dim dr As DialogResult = OpenFileDialog1.ShowDialog()
        If dr = System.Windows.Forms.DialogResult.OK Then
            txtWallpaper.Text = OpenFileDialog1.FileName
            PictureBox1.ImageLocation = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim iType As Integer
        Try
            MainForm.BackgroundImage = PictureBox1.Image
            ' Layout codes 1, 2 and 3 match the radio-button mapping used on load. If no button is
            ' checked, iType stays 0, which the load handler later turns back into 1.
            If rbt1.Checked = True Then
                MainForm.BackgroundImageLayout = ImageLayout.Tile
                iType = 1
            ElseIf rbt2.Checked = True Then
                MainForm.BackgroundImageLayout = ImageLayout.Center
                iType = 2
            ElseIf rbt3.Checked = True Then
                MainForm.BackgroundImageLayout = ImageLayout.Stretch
                iType = 3
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' OleDb binds "?" placeholders by position, not by name, so the AddWithValue calls must
        ' stay in this order. With no WHERE clause, every row in ParamFile is updated.
        CurrCmd = New OleDb.OleDbCommand("UPDATE ParamFile SET ImageFileName=?,ImageType=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@ImageFileName", txtWallpaper.Text)
        CurrCmd.Parameters.AddWithValue("@ImageType", iType)
        CurrCmd.ExecuteNonQuery()
        ' MainForm's Refresh Wallpaper reloads from these, as LoadParameters sets them at start.
        myImage = txtWallpaper.Text : myImageType = iType
    End Sub
End Class
