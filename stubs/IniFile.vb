' A stand-in for the Windows INI functions of kernel32 (GetPrivateProfileString,
' WritePrivateProfileString, GetPrivateProfileInt and the WritePrivateProfileString alias that
' MainModule calls FlushPrivateProfileString), written for this program. MainModule declared them
' from kernel32; this module keeps their signatures so the same calls reach it. The file is read
' and written as plain "[section]" / "key=value" text. Its name is matched without regard to case
' (the program writes CONFIG.INI, config.INI and Config.INI), a "\" in the path is taken as the
' directory separator, and section and key names are compared without regard to case but are
' otherwise kept exactly as given (the program uses a section "Report " with a trailing space).
' Every write goes to disk at once, so the flush call has nothing left to do.

Imports System.IO
Imports System.Text

Public Module IniFile

    Private ReadOnly IniLock As New Object

    Public Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim Result As String
        Dim IsList As Boolean = False
        SyncLock IniLock
            Dim Lines As List(Of String) = ReadLines(lpFileName)
            If lpApplicationName Is Nothing Then
                ' All section names, each ended by a null character.
                IsList = True
                Dim Names As New StringBuilder
                For Each Line As String In Lines
                    Dim Section As String = SectionName(Line)
                    If Section IsNot Nothing Then Names.Append(Section).Append(ChrW(0))
                Next
                Result = Names.ToString
            ElseIf lpKeyName Is Nothing Then
                ' All key names of the section, each ended by a null character.
                IsList = True
                Dim Names As New StringBuilder
                Dim First As Integer, Last As Integer
                If FindSection(Lines, lpApplicationName, First, Last) Then
                    For i As Integer = First + 1 To Last
                        Dim Key As String = Nothing, Value As String = Nothing
                        If SplitEntry(Lines(i), Key, Value) Then Names.Append(Key).Append(ChrW(0))
                    Next
                End If
                Result = Names.ToString
            Else
                Result = FindValue(Lines, lpApplicationName, lpKeyName)
                If Result Is Nothing Then
                    ' The default loses its trailing blanks, as the Windows function does.
                    Result = If(lpDefault, "").TrimEnd(" "c)
                End If
            End If
        End SyncLock

        If lpReturnedString Is Nothing OrElse nSize <= 0 Then Return 0
        lpReturnedString.Length = 0
        If IsList Then
            ' A list ends with one more null character; when it does not fit it is cut and the
            ' count returned is nSize - 2.
            If Result.Length + 1 > nSize Then
                If nSize < 2 Then Return 0
                lpReturnedString.Append(Result.Substring(0, nSize - 2)).Append(ChrW(0))
                Return nSize - 2
            End If
            lpReturnedString.Append(Result)
            Return Result.Length
        End If
        ' A value that does not fit is cut to nSize - 1 characters.
        If Result.Length > nSize - 1 Then Result = Result.Substring(0, nSize - 1)
        lpReturnedString.Append(Result)
        Return Result.Length
    End Function

    Public Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        ' With no section there is nothing to write (the Windows function then only flushes).
        If lpApplicationName Is Nothing Then Return 1
        If lpFileName Is Nothing Then Return 0
        SyncLock IniLock
            Dim Lines As List(Of String) = ReadLines(lpFileName)
            Dim First As Integer, Last As Integer
            Dim Found As Boolean = FindSection(Lines, lpApplicationName, First, Last)
            If lpKeyName Is Nothing Then
                ' No key: the whole section goes.
                If Found Then Lines.RemoveRange(First, Last - First + 1)
            ElseIf Not Found Then
                If lpString IsNot Nothing Then
                    Lines.Add("[" & lpApplicationName & "]")
                    Lines.Add(lpKeyName & "=" & lpString)
                End If
            Else
                Dim KeyLine As Integer = -1
                For i As Integer = First + 1 To Last
                    Dim Key As String = Nothing, Value As String = Nothing
                    If SplitEntry(Lines(i), Key, Value) AndAlso String.Equals(Key, lpKeyName.Trim, StringComparison.OrdinalIgnoreCase) Then
                        KeyLine = i
                        Exit For
                    End If
                Next
                If lpString Is Nothing Then
                    ' No value: the key goes.
                    If KeyLine >= 0 Then Lines.RemoveAt(KeyLine)
                ElseIf KeyLine >= 0 Then
                    Lines(KeyLine) = lpKeyName & "=" & lpString
                Else
                    ' A new key goes after the last entry of its section, before trailing blank lines.
                    Dim At As Integer = Last
                    While At > First AndAlso Lines(At).Trim = ""
                        At -= 1
                    End While
                    Lines.Insert(At + 1, lpKeyName & "=" & lpString)
                End If
            End If
            Try
                WriteLines(lpFileName, Lines)
            Catch ex As Exception
                Return 0
            End Try
        End SyncLock
        Return 1
    End Function

    Public Function GetPrivateProfileInt(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
        Dim Value As String
        SyncLock IniLock
            Value = FindValue(ReadLines(lpFileName), lpApplicationName, lpKeyName)
        End SyncLock
        If Value Is Nothing Then Return nDefault
        ' The leading digits give the number; a value that does not start with a digit gives 0.
        Dim Digits As Integer = 0
        While Digits < Value.Length AndAlso Char.IsDigit(Value(Digits))
            Digits += 1
        End While
        If Digits = 0 Then Return 0
        Dim Number As Long
        If Not Long.TryParse(Value.Substring(0, Digits), Number) OrElse Number > Integer.MaxValue Then Return Integer.MaxValue
        Return CInt(Number)
    End Function

    ''' <summary>
    ''' MainModule's Flush: the same entry as WritePrivateProfileString with every name null. Writes
    ''' here reach the file at once, so there is nothing to flush.
    ''' </summary>
    Public Function FlushPrivateProfileString(ByVal lpApplicationName As Integer, ByVal lpKeyName As Integer, ByVal lpString As Integer, ByVal lpFileName As String) As Integer
        Return 1
    End Function

    ' ---- the file ----

    Private Function FindValue(ByVal Lines As List(Of String), ByVal Section As String, ByVal KeyName As String) As String
        If Section Is Nothing OrElse KeyName Is Nothing Then Return Nothing
        Dim First As Integer, Last As Integer
        If Not FindSection(Lines, Section, First, Last) Then Return Nothing
        For i As Integer = First + 1 To Last
            Dim Key As String = Nothing, Value As String = Nothing
            If SplitEntry(Lines(i), Key, Value) AndAlso String.Equals(Key, KeyName.Trim, StringComparison.OrdinalIgnoreCase) Then
                ' One pair of surrounding quotes is dropped, as the Windows function does.
                If Value.Length >= 2 AndAlso ((Value.StartsWith("""") AndAlso Value.EndsWith("""")) OrElse (Value.StartsWith("'") AndAlso Value.EndsWith("'"))) Then
                    Value = Value.Substring(1, Value.Length - 2)
                End If
                Return Value
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>The name between the brackets of a section line, kept as written; else Nothing.</summary>
    Private Function SectionName(ByVal Line As String) As String
        Dim Text As String = Line.TrimStart()
        If Not Text.StartsWith("[") Then Return Nothing
        Dim Close As Integer = Text.IndexOf("]"c)
        If Close < 0 Then Return Nothing
        Return Text.Substring(1, Close - 1)
    End Function

    ''' <summary>Finds the section's header line (First) and its last line (Last).</summary>
    Private Function FindSection(ByVal Lines As List(Of String), ByVal Section As String, ByRef First As Integer, ByRef Last As Integer) As Boolean
        First = -1
        For i As Integer = 0 To Lines.Count - 1
            Dim Name As String = SectionName(Lines(i))
            If Name Is Nothing Then Continue For
            If First >= 0 Then
                Last = i - 1
                Return True
            End If
            If String.Equals(Name, Section, StringComparison.OrdinalIgnoreCase) Then First = i
        Next
        If First < 0 Then Return False
        Last = Lines.Count - 1
        Return True
    End Function

    ''' <summary>Splits a "key=value" line; comments, blank lines and headers give False.</summary>
    Private Function SplitEntry(ByVal Line As String, ByRef Key As String, ByRef Value As String) As Boolean
        Dim Text As String = Line.Trim
        If Text = "" OrElse Text.StartsWith(";") OrElse Text.StartsWith("[") Then Return False
        Dim Eq As Integer = Text.IndexOf("="c)
        If Eq < 0 Then Return False
        Key = Text.Substring(0, Eq).Trim
        Value = Text.Substring(Eq + 1).Trim
        Return True
    End Function

    Private Function ReadLines(ByVal FileName As String) As List(Of String)
        Dim Lines As New List(Of String)
        Dim Found As String = FindFile(FileName)
        If Found IsNot Nothing Then
            Using Reader As New StreamReader(Found, Encoding.Default, True)
                Dim Line As String = Reader.ReadLine
                While Line IsNot Nothing
                    Lines.Add(Line)
                    Line = Reader.ReadLine
                End While
            End Using
        End If
        Return Lines
    End Function

    Private Sub WriteLines(ByVal FileName As String, ByVal Lines As List(Of String))
        Dim Target As String = FindFile(FileName)
        If Target Is Nothing Then
            ' A new file keeps the name as the program spells it, in a folder found as above.
            Dim Full As String = LocalPath(FileName)
            Dim Folder As String = FindFile(Path.GetDirectoryName(Full))
            If Folder Is Nothing Then Folder = Path.GetDirectoryName(Full)
            Target = Path.Combine(Folder, Path.GetFileName(Full))
        End If
        ' Text as the "A" functions write it: the system code page, with no byte-order mark.
        Dim FileEncoding As Encoding = Encoding.Default
        If FileEncoding.GetPreamble.Length > 0 Then FileEncoding = New UTF8Encoding(False)
        Using Writer As New StreamWriter(Target, False, FileEncoding)
            Writer.NewLine = vbCrLf
            For Each Line As String In Lines
                Writer.WriteLine(Line)
            Next
        End Using
    End Sub

    ''' <summary>The path with "\" taken as the separator; a bare name is taken from the program's folder.</summary>
    Private Function LocalPath(ByVal FileName As String) As String
        Dim Name As String = FileName
        If Path.DirectorySeparatorChar <> "\"c Then Name = Name.Replace("\"c, Path.DirectorySeparatorChar)
        If Not Path.IsPathRooted(Name) AndAlso Path.GetDirectoryName(Name) = "" Then
            Name = Path.Combine(System.Windows.Forms.Application.StartupPath, Name)
        End If
        Return Path.GetFullPath(Name)
    End Function

    ''' <summary>
    ''' The existing file or folder whose path matches, each part compared without regard to case
    ''' when the exact spelling is not there; Nothing when there is none.
    ''' </summary>
    Private Function FindFile(ByVal FileName As String) As String
        If String.IsNullOrEmpty(FileName) Then Return Nothing
        Dim Full As String = LocalPath(FileName)
        If File.Exists(Full) OrElse Directory.Exists(Full) Then Return Full
        Dim Parent As String = Path.GetDirectoryName(Full)
        If Parent Is Nothing Then Return Nothing
        Dim FoundParent As String = FindFile(Parent)
        If FoundParent Is Nothing Then Return Nothing
        Dim Name As String = Path.GetFileName(Full)
        Try
            For Each Entry As String In Directory.GetFileSystemEntries(FoundParent)
                If String.Equals(Path.GetFileName(Entry), Name, StringComparison.OrdinalIgnoreCase) Then Return Entry
            Next
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

End Module
