Imports ICSharpCode.SharpZipLib.Zip

''' <summary>
''' Zips a backup: a folder with everything in it, or a single file, into one archive.
''' </summary>
Public Class clsZip
    Public Shared Sub ZipIT(ByVal Source As String, ByVal ZipFileName As String)
        If IO.Directory.Exists(Source) Then
            Dim fz As New FastZip()
            fz.CreateZip(ZipFileName, Source, True, "")
        Else
            Using zs As New ZipOutputStream(IO.File.Create(ZipFileName))
                zs.PutNextEntry(New ZipEntry(IO.Path.GetFileName(Source)))
                Using fs As IO.FileStream = IO.File.OpenRead(Source)
                    fs.CopyTo(zs)
                End Using
            End Using
        End If
    End Sub
End Class
