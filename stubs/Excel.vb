' A plain stand-in for Excel (a host program that can't be had here) on ClosedXML, written for this program.
' Only the types, members and enums the program calls. Workbooks are held by ClosedXML and read from and
' written to real files: Open reads a workbook, Save and SaveAs write it, in the .xlsx format whatever the
' name given (also for .xls names). Relative names are taken from the current directory.
' Where the program makes Excel Visible (so that the user would look at the sheet), each workbook shown is
' saved to the folder Excel beside the program, named after the workbook and the time it was shown, e.g.
' Excel\gstr2 20240131-154502-123.xlsx, and saved again there shortly after each later change.
' Formatting (Font, Interior, alignment, Merge, BorderAround, AutoFit) is passed on to ClosedXML where it
' can be, and otherwise ignored.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading
Imports ClosedXML.Excel

Namespace Global.Microsoft.Office.Interop.Excel

    Public Enum XlCalculation
        xlCalculationAutomatic = -4105
        xlCalculationManual = -4135
    End Enum

    Public Enum XlFileFormat
        xlWorkbookNormal = -4143
    End Enum

    Public Enum XlSaveAsAccessMode
        xlNoChange = 1
        xlExclusive = 3
    End Enum

    Public Enum XlHAlign
        xlHAlignCenter = -4108
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    Public Enum XlBorderWeight
        xlMedium = -4138
    End Enum

    Public Enum XlColorIndex
        xlColorIndexAutomatic = -4105
    End Enum

    <ComVisible(True), ProgId("Excel.Application")>
    Public Class Application
        Private ReadOnly mWorkbooks As Workbooks
        Private mVisible As Boolean

        Public Sub New()
            mWorkbooks = New Workbooks(Me)
        End Sub

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return mWorkbooks
            End Get
        End Property

        ''' <summary>
        ''' Calculation, DisplayAlerts, AlertBeforeOverwriting and Caption are only stored here and
        ''' change nothing. In Excel they set the recalculation mode, the prompts shown and the
        ''' window title.
        ''' </summary>
        Public Property Calculation As XlCalculation = XlCalculation.xlCalculationAutomatic
        Public Property DisplayAlerts As Boolean = True
        Public Property AlertBeforeOverwriting As Boolean = True
        Public Property Caption As String = "Microsoft Excel"

        ''' <summary>The folder that relative workbook names are taken from: the current directory.</summary>
        Public ReadOnly Property DefaultFilePath As String
            Get
                Return Environment.CurrentDirectory
            End Get
        End Property

        ''' <summary>Showing Excel saves the active workbook to the folder Excel beside the program.</summary>
        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                If value AndAlso ActiveWorkbook IsNot Nothing Then ActiveWorkbook.Show()
            End Set
        End Property

        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                Return mWorkbooks.Active
            End Get
        End Property

        ''' <summary>The cells of the active sheet of the active workbook.</summary>
        Public ReadOnly Property Cells As Range
            Get
                Return CType(ActiveWorkbook.ActiveSheet, Worksheet).Cells
            End Get
        End Property

        Public Sub Quit()
            mWorkbooks.Close()
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly mApp As Application
        Private ReadOnly mList As New List(Of Workbook)

        Friend Sub New(app As Application)
            mApp = app
        End Sub

        Friend ReadOnly Property Active As Workbook
            Get
                If mList.Count = 0 Then Return Nothing
                Return mList(mList.Count - 1)
            End Get
        End Property

        ''' <summary>
        ''' Template is ignored, so a new workbook always starts with the one sheet Sheet1, where
        ''' Excel would build it from the template given.
        ''' </summary>
        Public Function Add(Optional Template As Object = Nothing) As Workbook
            Dim wb As New Workbook(mApp, Nothing)
            mList.Add(wb)
            If mApp.Visible Then wb.Show()
            Return wb
        End Function

        Public Function Open(Filename As String) As Workbook
            Dim wb As New Workbook(mApp, Filename)
            mList.Add(wb)
            If mApp.Visible Then wb.Show()
            Return wb
        End Function

        Friend Sub Remove(wb As Workbook)
            mList.Remove(wb)
        End Sub

        ''' <summary>Closes every workbook without saving.</summary>
        Public Sub Close()
            For Each wb As Workbook In mList.ToArray()
                wb.Close()
            Next
        End Sub
    End Class

    Public Class Workbook
        Private Shared sCount As Integer
        Private Shared ReadOnly sShown As New List(Of Workbook)
        Private Shared sExitHooked As Boolean

        Private ReadOnly mApp As Application
        Private ReadOnly mName As String
        Private mPath As String
        Private ReadOnly mSheets As Sheets
        Private mShownPath As String
        Private mTimer As Timer
        Friend ReadOnly Lock As New Object
        Friend ReadOnly Book As XLWorkbook

        Friend Sub New(app As Application, path As String)
            mApp = app
            If path Is Nothing Then
                Book = New XLWorkbook()
                Book.Worksheets.Add("Sheet1")
                sCount += 1
                mName = "Book" & sCount
            Else
                mPath = FullName(path)
                ' ClosedXML reads the stream it loaded from again when it saves, so the file is held in memory.
                Book = New XLWorkbook(New MemoryStream(File.ReadAllBytes(mPath)))
                mName = IO.Path.GetFileNameWithoutExtension(mPath)
            End If
            mSheets = New Sheets(Me)
        End Sub

        Private Shared Function FullName(path As String) As String
            If IO.Path.IsPathRooted(path) Then Return path
            Return IO.Path.Combine(Environment.CurrentDirectory, path)
        End Function

        Public ReadOnly Property Sheets As Sheets
            Get
                Return mSheets
            End Get
        End Property

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return mSheets
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Object
            Get
                Return mSheets.Active
            End Get
        End Property

        Public Sub Save()
            If mPath Is Nothing Then mPath = FullName(mName & ".xlsx")
            WriteTo(mPath)
        End Sub

        ''' <summary>
        ''' Only Filename is used. No password is set, AccessMode and ConflictResolution have no
        ''' effect, and an existing file is overwritten without any prompt.
        ''' </summary>
        Public Sub SaveAs(Filename As Object, Optional FileFormat As Object = Nothing, Optional Password As Object = Nothing,
                          Optional WriteResPassword As Object = Nothing, Optional ReadOnlyRecommended As Object = Nothing,
                          Optional CreateBackup As Object = Nothing, Optional AccessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange,
                          Optional ConflictResolution As Object = Nothing, Optional AddToMru As Object = Nothing,
                          Optional TextCodepage As Object = Nothing, Optional TextVisualLayout As Object = Nothing,
                          Optional Local As Object = Nothing)
            Dim path As String = FullName(CStr(Filename))
            WriteTo(path)
            mPath = path
        End Sub

        Private Sub WriteTo(path As String)
            SyncLock Lock
                ' ClosedXML reads the stream it last saved to at the next save, so that stream stays open in memory.
                Dim ms As New MemoryStream()
                Book.SaveAs(ms)
                File.WriteAllBytes(path, ms.ToArray())
            End SyncLock
        End Sub

        ''' <summary>Closes the workbook, saving it first when SaveChanges is True (to Filename if given).</summary>
        Public Sub Close(Optional SaveChanges As Object = Nothing, Optional Filename As Object = Nothing, Optional RouteWorkbook As Object = Nothing)
            ' Anything but a Boolean True closes without saving. When SaveChanges is left out and
            ' the workbook has changes, Excel asks the user instead.
            If TypeOf SaveChanges Is Boolean AndAlso CBool(SaveChanges) Then
                If TypeOf Filename Is String Then SaveAs(Filename) Else Save()
            End If
            mApp.Workbooks.Remove(Me)
        End Sub

        ''' <summary>Saves the workbook to the folder Excel beside the program, where the user can look at it.</summary>
        Friend Sub Show()
            SyncLock sShown
                If mShownPath Is Nothing Then
                    mShownPath = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Excel",
                                                 mName & " " & Now.ToString("yyyyMMdd-HHmmss-fff") & ".xlsx")
                    sShown.Add(Me)
                    If Not sExitHooked Then
                        sExitHooked = True
                        AddHandler AppDomain.CurrentDomain.ProcessExit, AddressOf SaveShownAtExit
                    End If
                End If
            End SyncLock
            SaveShown()
        End Sub

        Private Sub SaveShown()
            Try
                Directory.CreateDirectory(IO.Path.GetDirectoryName(mShownPath))
                WriteTo(mShownPath)
            Catch ex As Exception
                Trace.WriteLine("Excel stand-in: could not save " & mShownPath & ": " & ex.Message)
            End Try
        End Sub

        Private Shared Sub SaveShownAtExit(sender As Object, e As EventArgs)
            SyncLock sShown
                For Each wb As Workbook In sShown
                    If wb.mTimer IsNot Nothing Then wb.mTimer.Dispose() : wb.SaveShown()
                Next
            End SyncLock
        End Sub

        ''' <summary>Called on every change: a shown workbook is saved again once changes pause.</summary>
        Friend Sub Changed()
            If mShownPath Is Nothing Then Return
            SyncLock sShown
                If mTimer Is Nothing Then
                    mTimer = New Timer(Sub(state) SaveShown(), Nothing, 300, Timeout.Infinite)
                Else
                    mTimer.Change(300, Timeout.Infinite)
                End If
            End SyncLock
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly mBook As Workbook
        Private ReadOnly mMade As New Dictionary(Of IXLWorksheet, Worksheet)

        Friend Sub New(book As Workbook)
            mBook = book
        End Sub

        Private Function Wrap(ws As IXLWorksheet) As Worksheet
            Dim w As Worksheet = Nothing
            If Not mMade.TryGetValue(ws, w) Then
                w = New Worksheet(mBook, ws)
                mMade(ws) = w
            End If
            Return w
        End Function

        Friend ReadOnly Property Active As Worksheet
            Get
                For Each ws As IXLWorksheet In mBook.Book.Worksheets
                    If ws.TabActive Then Return Wrap(ws)
                Next
                Return Wrap(mBook.Book.Worksheet(1))
            End Get
        End Property

        ''' <summary>A sheet by its name (any case) or its position from 1.</summary>
        Default Public ReadOnly Property Item(Index As Object) As Object
            Get
                Dim ws As IXLWorksheet = Nothing
                If TypeOf Index Is String Then
                    If Not mBook.Book.Worksheets.TryGetWorksheet(CStr(Index), ws) Then ws = Nothing
                Else
                    Dim n As Integer = CInt(Index)
                    If n >= 1 AndAlso n <= mBook.Book.Worksheets.Count Then ws = mBook.Book.Worksheet(n)
                End If
                If ws Is Nothing Then Throw New COMException("Invalid index. (Exception from HRESULT: 0x8002000B (DISP_E_BADINDEX))", -2147352565)
                Return Wrap(ws)
            End Get
        End Property

        ''' <summary>Adds a new sheet before Before or after After (at the end when neither is given).</summary>
        Public Function Add(Optional Before As Object = Nothing, Optional After As Object = Nothing,
                            Optional Count As Object = Nothing, Optional Type As Object = Nothing) As Object
            ' Count and Type are ignored, so exactly one worksheet is added each call, where Excel
            ' adds Count sheets.
            Dim n As Integer = mBook.Book.Worksheets.Count + 1
            Dim name As String
            Do
                name = "Sheet" & n
                n += 1
            Loop While mBook.Book.Worksheets.Contains(name)
            Dim position As Integer = mBook.Book.Worksheets.Count + 1
            If TypeOf Before Is Worksheet Then position = CType(Before, Worksheet).Sheet.Position
            If TypeOf After Is Worksheet Then position = CType(After, Worksheet).Sheet.Position + 1
            Dim ws As IXLWorksheet
            SyncLock mBook.Lock
                ws = mBook.Book.Worksheets.Add(name, position)
            End SyncLock
            mBook.Changed()
            Return Wrap(ws)
        End Function
    End Class

    Public Class Worksheet
        Friend ReadOnly Book As Workbook
        Friend ReadOnly Sheet As IXLWorksheet

        Friend Sub New(book As Workbook, sheet As IXLWorksheet)
            Me.Book = book
            Me.Sheet = sheet
        End Sub

        Public Property Name As String
            Get
                Return Sheet.Name
            End Get
            Set(value As String)
                SyncLock Book.Lock
                    Sheet.Name = value
                End SyncLock
                Book.Changed()
            End Set
        End Property

        ''' <summary>
        ''' Only stored: nothing on the sheet is recalculated or held back by it, as it would be in
        ''' Excel.
        ''' </summary>
        Public Property EnableCalculation As Boolean = True

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber, RangeKind.Columns)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Me, 1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber, RangeKind.Rows)
            End Get
        End Property

        ''' <summary>Range("A1"), Range("A1:E9"), Range("1:1") or Range("A1", "E9").</summary>
        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Dim a As Range = Parse(CStr(Cell1))
                If Cell2 Is Nothing OrElse TypeOf Cell2 Is System.Reflection.Missing Then Return a
                Dim b As Range = Parse(CStr(Cell2))
                Return New Range(Me, Math.Min(a.Row1, b.Row1), Math.Min(a.Col1, b.Col1), Math.Max(a.Row2, b.Row2), Math.Max(a.Col2, b.Col2))
            End Get
        End Property

        Friend Function Parse(address As String) As Range
            Dim parts As String() = address.Replace("$", "").Split(":"c)
            Dim r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer
            ParseCell(parts(0), r1, c1)
            If parts.Length > 1 Then ParseCell(parts(1), r2, c2) Else r2 = r1 : c2 = c1
            If r1 = 0 OrElse r2 = 0 Then r1 = 1 : r2 = XLHelper.MaxRowNumber
            If c1 = 0 OrElse c2 = 0 Then c1 = 1 : c2 = XLHelper.MaxColumnNumber
            If r1 < 1 OrElse c1 < 1 OrElse r2 > XLHelper.MaxRowNumber OrElse c2 > XLHelper.MaxColumnNumber Then
                Throw New COMException("Exception from HRESULT: 0x800A03EC", -2146827284)
            End If
            Return New Range(Me, Math.Min(r1, r2), Math.Min(c1, c2), Math.Max(r1, r2), Math.Max(c1, c2))
        End Function

        Private Shared Sub ParseCell(text As String, ByRef row As Integer, ByRef col As Integer)
            row = 0 : col = 0
            For Each ch As Char In text.Trim().ToUpperInvariant()
                If ch >= "A"c AndAlso ch <= "Z"c Then
                    col = col * 26 + (AscW(ch) - 64)
                ElseIf Char.IsDigit(ch) Then
                    row = row * 10 + (AscW(ch) - 48)
                Else
                    Throw New COMException("Exception from HRESULT: 0x800A03EC", -2146827284)
                End If
            Next
        End Sub
    End Class

    Friend Enum RangeKind
        Cells
        Rows
        Columns
    End Enum

    Public Class Range
        Private ReadOnly mSheet As Worksheet
        Private ReadOnly mKind As RangeKind
        Friend ReadOnly Row1 As Integer, Col1 As Integer, Row2 As Integer, Col2 As Integer

        Friend Sub New(sheet As Worksheet, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer, Optional kind As RangeKind = RangeKind.Cells)
            mSheet = sheet
            mKind = kind
            Row1 = r1 : Col1 = c1 : Row2 = r2 : Col2 = c2
        End Sub

        Private ReadOnly Property IsCell As Boolean
            Get
                Return Row1 = Row2 AndAlso Col1 = Col2
            End Get
        End Property

        Private ReadOnly Property XL As IXLRange
            Get
                Return mSheet.Sheet.Range(Row1, Col1, Row2, Col2)
            End Get
        End Property

        ''' <summary>The cells of this range that hold something, or all of it when it is small.</summary>
        Private Iterator Function EachCell() As IEnumerable(Of IXLCell)
            ' Assigning one value to a range of more than 100000 cells reaches only the cells
            ' ClosedXML counts as used. For example, Range("A:A") has 1048576 cells, so its empty
            ' cells stay empty, where Excel would fill every cell of the column.
            If CLng(Row2 - Row1 + 1) * (Col2 - Col1 + 1) <= 100000 Then
                For r As Integer = Row1 To Row2
                    For c As Integer = Col1 To Col2
                        Yield mSheet.Sheet.Cell(r, c)
                    Next
                Next
            Else
                For Each cell As IXLCell In XL.CellsUsed()
                    Yield cell
                Next
            End If
        End Function

        Private Sub Change(action As Action)
            SyncLock mSheet.Book.Lock
                action()
            End SyncLock
            mSheet.Book.Changed()
        End Sub

        ''' <summary>
        ''' Cells(r, c) gives one cell, read as a Range and assigned as its value; Rows(n) and Columns(n) give a
        ''' whole row or column, Rows("1:1") an address.
        ''' </summary>
        Default Public Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object
            Get
                Return CellAt(RowIndex, ColumnIndex)
            End Get
            Set(value As Object)
                CellAt(RowIndex, ColumnIndex).Value = value
            End Set
        End Property

        Private Function CellAt(RowIndex As Object, ColumnIndex As Object) As Range
            Dim noColumn As Boolean = ColumnIndex Is Nothing OrElse TypeOf ColumnIndex Is System.Reflection.Missing
            If noColumn AndAlso TypeOf RowIndex Is String Then Return mSheet.Parse(CStr(RowIndex))
            If noColumn AndAlso mKind = RangeKind.Rows Then
                Dim r As Integer = Row1 + CInt(RowIndex) - 1
                Return New Range(mSheet, r, Col1, r, Col2)
            End If
            If noColumn AndAlso mKind = RangeKind.Columns Then
                Dim c As Integer = Col1 + CInt(RowIndex) - 1
                Return New Range(mSheet, Row1, c, Row2, c)
            End If
            If noColumn Then
                ' One index counts the cells of the range row by row.
                Dim width As Integer = Col2 - Col1 + 1
                Dim n As Integer = CInt(RowIndex) - 1
                Return New Range(mSheet, Row1 + n \ width, Col1 + n Mod width, Row1 + n \ width, Col1 + n Mod width)
            End If
            Dim row As Integer = Row1 + CInt(RowIndex) - 1
            Dim col As Integer = Col1 + CInt(ColumnIndex) - 1
            Return New Range(mSheet, row, col, row, col)
        End Function

        ''' <summary>
        ''' The value of the first cell (Nothing when empty). Assigning a two-dimensional array fills the range
        ''' from its top left cell; any other value goes into every cell of the range. As in Excel, a text that
        ''' reads as a number or date is stored as one, and a text starting with "=" is a formula.
        ''' </summary>
        Public Property Value As Object
            Get
                ' Only the first cell is read, even for a range of many cells, where Excel returns
                ' a two-dimensional array of all their values.
                SyncLock mSheet.Book.Lock
                    Dim cell As IXLCell = mSheet.Sheet.Cell(Row1, Col1)
                    If cell.IsEmpty() AndAlso Not cell.HasFormula Then Return Nothing
                    Try
                        Return cell.Value
                    Catch ex As Exception
                        Return cell.CachedValue
                    End Try
                End SyncLock
            End Get
            Set(value As Object)
                Change(Sub()
                           Dim arr As Array = TryCast(value, Array)
                           If arr IsNot Nothing AndAlso arr.Rank = 2 Then
                               Dim lr As Integer = arr.GetLowerBound(0), lc As Integer = arr.GetLowerBound(1)
                               For r As Integer = lr To Math.Min(arr.GetUpperBound(0), lr + Row2 - Row1)
                                   For c As Integer = lc To Math.Min(arr.GetUpperBound(1), lc + Col2 - Col1)
                                       SetCell(mSheet.Sheet.Cell(Row1 + r - lr, Col1 + c - lc), arr.GetValue(r, c))
                                   Next
                               Next
                           Else
                               For Each cell As IXLCell In EachCell()
                                   SetCell(cell, value)
                               Next
                           End If
                       End Sub)
            End Set
        End Property

        Private Shared Sub SetCell(cell As IXLCell, value As Object)
            If value Is Nothing OrElse IsDBNull(value) OrElse (TypeOf value Is String AndAlso CStr(value) = "") Then
                cell.Clear(XLClearOptions.Contents)
            ElseIf TypeOf value Is String AndAlso CStr(value).Length > 1 AndAlso CStr(value).StartsWith("=") Then
                cell.FormulaA1 = CStr(value)
            Else
                cell.Value = value
            End If
        End Sub

        Public Property Value2 As Object
            Get
                ' Gives the same as Value, whereas Excel's Value2 gives dates and currency as
                ' plain numbers.
                Return Value
            End Get
            Set(value As Object)
                Me.Value = value
            End Set
        End Property

        ''' <summary>The formula of the first cell; assigning sets it in every cell (a text without "=" is a value).</summary>
        Public Property Formula As Object
            Get
                SyncLock mSheet.Book.Lock
                    Dim cell As IXLCell = mSheet.Sheet.Cell(Row1, Col1)
                    If cell.HasFormula Then Return "=" & cell.FormulaA1
                    Return If(cell.IsEmpty(), "", cell.GetString())
                End SyncLock
            End Get
            Set(value As Object)
                Me.Value = value
            End Set
        End Property

        Public Property FormulaR1C1 As Object
            Get
                SyncLock mSheet.Book.Lock
                    Dim cell As IXLCell = mSheet.Sheet.Cell(Row1, Col1)
                    If cell.HasFormula Then Return "=" & cell.FormulaR1C1
                    Return If(cell.IsEmpty(), "", cell.GetString())
                End SyncLock
            End Get
            Set(value As Object)
                Dim text As String = If(value Is Nothing, "", value.ToString())
                If text.Length > 1 AndAlso text.StartsWith("=") Then
                    Change(Sub()
                               For Each cell As IXLCell In EachCell()
                                   cell.FormulaR1C1 = text
                               Next
                           End Sub)
                Else
                    Me.Value = value
                End If
            End Set
        End Property

        Public Property HorizontalAlignment As Object
            Get
                ' Reads as Nothing, as do the other formatting properties below
                ' (VerticalAlignment, Font and Interior), where Excel returns the setting in
                ' force.
                Return Nothing
            End Get
            Set(value As Object)
                Dim h As XLAlignmentHorizontalValues
                Select Case CInt(value)
                    Case 3, XlHAlign.xlHAlignCenter : h = XLAlignmentHorizontalValues.Center
                    Case 2, -4131 : h = XLAlignmentHorizontalValues.Left
                    Case 4, -4152 : h = XLAlignmentHorizontalValues.Right
                    ' Other codes, such as justify or fill, fall back to General here rather than
                    ' being applied as Excel would.
                    Case Else : h = XLAlignmentHorizontalValues.General
                End Select
                Style(Sub(s) s.Alignment.Horizontal = h)
            End Set
        End Property

        Public Property VerticalAlignment As Object
            Get
                Return Nothing
            End Get
            Set(value As Object)
                Dim v As XLAlignmentVerticalValues
                Select Case CInt(value)
                    Case 1, -4160 : v = XLAlignmentVerticalValues.Top
                    Case 2, -4108 : v = XLAlignmentVerticalValues.Center
                    ' Any other code, such as justify or distributed, becomes Bottom here.
                    Case Else : v = XLAlignmentVerticalValues.Bottom
                End Select
                Style(Sub(s) s.Alignment.Vertical = v)
            End Set
        End Property

        ''' <summary>Applies a style to the range; a failure leaves the sheet unformatted.</summary>
        Friend Sub Style(action As Action(Of IXLStyle))
            Try
                Change(Sub()
                           If Row1 = 1 AndAlso Row2 = XLHelper.MaxRowNumber AndAlso Col1 = 1 AndAlso Col2 = XLHelper.MaxColumnNumber Then
                               action(mSheet.Sheet.Style)
                           ElseIf Col1 = 1 AndAlso Col2 = XLHelper.MaxColumnNumber Then
                               action(mSheet.Sheet.Rows(Row1, Row2).Style)
                           ElseIf Row1 = 1 AndAlso Row2 = XLHelper.MaxRowNumber Then
                               action(mSheet.Sheet.Columns(Col1, Col2).Style)
                           Else
                               action(XL.Style)
                           End If
                       End Sub)
            Catch ex As Exception
                Trace.WriteLine("Excel stand-in: formatting skipped: " & ex.Message)
            End Try
        End Sub

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Me)
            End Get
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(Me)
            End Get
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(mSheet, 1, Col1, XLHelper.MaxRowNumber, Col2, RangeKind.Columns)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(mSheet, Row1, Col1, Row2, Col2, RangeKind.Columns)
            End Get
        End Property

        ''' <summary>Fits the width of the columns of the range to the cells in use.</summary>
        Public Function AutoFit() As Object
            Try
                SyncLock mSheet.Book.Lock
                    ' Only column widths are fitted, also on a Rows range, where Excel's
                    ' Rows(...).AutoFit fits the row heights instead.
                    Dim used As IXLRange = mSheet.Sheet.RangeUsed()
                    If used Is Nothing Then Return True
                    Dim c1 As Integer = Math.Max(Col1, used.RangeAddress.FirstAddress.ColumnNumber)
                    Dim c2 As Integer = Math.Min(Col2, used.RangeAddress.LastAddress.ColumnNumber)
                    If c1 <= c2 Then mSheet.Sheet.Columns(c1, c2).AdjustToContents()
                End SyncLock
                mSheet.Book.Changed()
            Catch ex As Exception
                Trace.WriteLine("Excel stand-in: AutoFit skipped: " & ex.Message)
            End Try
            Return True
        End Function

        Public Function Merge() As Object
            If Not IsCell Then Change(Sub() XL.Merge())
            Return True
        End Function

        ''' <summary>Selecting changes nothing in a file.</summary>
        Public Function [Select]() As Object
            Return True
        End Function

        ''' <summary>Deletes the cells, moving the cells below up (the whole sheet: empties it).</summary>
        Public Function Delete() As Object
            ' With no Shift given, Excel picks the direction of the shift from the range's shape.
            ' Here a range that is not whole rows, whole columns or the whole sheet always moves
            ' the cells below it up.
            Change(Sub()
                       If Row1 = 1 AndAlso Row2 = XLHelper.MaxRowNumber AndAlso Col1 = 1 AndAlso Col2 = XLHelper.MaxColumnNumber Then
                           mSheet.Sheet.Clear()
                       ElseIf Col1 = 1 AndAlso Col2 = XLHelper.MaxColumnNumber Then
                           mSheet.Sheet.Rows(Row1, Row2).Delete()
                       ElseIf Row1 = 1 AndAlso Row2 = XLHelper.MaxRowNumber Then
                           mSheet.Sheet.Columns(Col1, Col2).Delete()
                       Else
                           XL.Delete(XLShiftDeletedCells.ShiftCellsUp)
                       End If
                   End Sub)
            Return True
        End Function

        Public Function BorderAround(Optional LineStyle As Object = Nothing, Optional Weight As XlBorderWeight = XlBorderWeight.xlMedium,
                                     Optional ColorIndex As XlColorIndex = XlColorIndex.xlColorIndexAutomatic, Optional Color As Object = Nothing) As Object
            ' LineStyle, ColorIndex and Color are ignored, and any weight but medium draws a thin
            ' line, thick and hairline included. Excel draws the style, colour and weight asked
            ' for.
            Dim line As XLBorderStyleValues = If(Weight = XlBorderWeight.xlMedium, XLBorderStyleValues.Medium, XLBorderStyleValues.Thin)
            Style(Sub(s) s.Border.OutsideBorder = line)
            Return True
        End Function
    End Class

    Public Class Font
        Private ReadOnly mRange As Range

        Friend Sub New(range As Range)
            mRange = range
        End Sub

        Public Property Bold As Object
            Get
                Return Nothing
            End Get
            Set(value As Object)
                Dim b As Boolean = CBool(value)
                mRange.Style(Sub(s) s.Font.Bold = b)
            End Set
        End Property

        ''' <summary>An OLE colour (red in the low byte), as ColorTranslator.ToOle gives.</summary>
        Public Property Color As Object
            Get
                Return Nothing
            End Get
            Set(value As Object)
                Dim c As XLColor = XLColor.FromColor(System.Drawing.ColorTranslator.FromOle(CInt(value)))
                mRange.Style(Sub(s) s.Font.FontColor = c)
            End Set
        End Property

        Public Property Size As Object
            Get
                Return Nothing
            End Get
            Set(value As Object)
                Dim points As Double = CDbl(value)
                mRange.Style(Sub(s) s.Font.FontSize = points)
            End Set
        End Property

        ''' <summary>"Regular", "Bold", "Italic" or "Bold Italic".</summary>
        Public Property FontStyle As Object
            Get
                Return Nothing
            End Get
            Set(value As Object)
                Dim text As String = CStr(value).ToLowerInvariant()
                mRange.Style(Sub(s)
                                 s.Font.Bold = text.Contains("bold")
                                 s.Font.Italic = text.Contains("italic")
                             End Sub)
            End Set
        End Property
    End Class

    Public Class Interior
        Private ReadOnly mRange As Range

        Friend Sub New(range As Range)
            mRange = range
        End Sub

        Public Property Color As Object
            Get
                Return Nothing
            End Get
            Set(value As Object)
                Dim c As XLColor = XLColor.FromColor(System.Drawing.ColorTranslator.FromOle(CInt(value)))
                mRange.Style(Sub(s) s.Fill.BackgroundColor = c)
            End Set
        End Property
    End Class

End Namespace
