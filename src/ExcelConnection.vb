''' <summary>
''' Loads spreadsheet data into grid controls through the Jet OLE DB provider, and writes the first
''' table of a DataSet to a new workbook through Excel automation. The import methods build a
''' connection string from the file path, fill a DataSet with an adapter and bind its first table to
''' the given grid. The export method starts an Excel application and saves an empty workbook under
''' the target name. It then writes an array built by GetData into a range whose right edge comes
''' from GetColumnLetter, saves the workbook, and releases the workbook, sheet and application
''' objects. Class-level fields keep the connection of the last ImportExcelFile call and the adapter
''' and DataSet of the last ImportExcel call.
''' </summary>
Public Class ExcelConnection
    ''' <summary>
    ''' ImportExcelFile replaces this with a new connection on each call, so only the latest
    ''' connection is kept here.
    ''' </summary>
    Dim ExcelCon As System.Data.OleDb.OleDbConnection
    Dim DtSet As DataSet
    Dim MyCommand As System.Data.OleDb.OleDbDataAdapter
    Dim ds As New DataSet

    ''' <summary>
    ''' Reads the list of tables from the file's schema and queries each listed table by name. On
    ''' each pass it sets the grid's data source to the table just read.
    ''' </summary>
    Public Function ImportExcelFile(ByVal PrmPathExcelFile As String, ByVal grdview As DataGridView, ByVal FileExtn As String)
        Try
            ' The path is wrapped in single quotes inside the connection string, and Excel 8.0
            ' selects the binary workbook format.
            ExcelCon = New System.Data.OleDb.OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0; data source='" & PrmPathExcelFile & " '; Extended Properties=Excel 8.0;")

            Try
                ' A failed Open is shown to the user. The schema call below then throws, and the
                ' outer handler closes the connection, leaving the grid as it was.
                ExcelCon.Open()
            Catch OleEx As System.Data.OleDb.OleDbException
                MessageBox.Show(OleEx.Message)
            Catch Ex As System.Exception
                MessageBox.Show(Ex.Message)
            End Try

            Dim dt As New DataTable
            ' The Tables schema gives one row per worksheet or named range, and its table_name
            ' value, for example Sheet1$, is used as the query target below.
            dt = ExcelCon.GetOleDbSchemaTable(Data.OleDb.OleDbSchemaGuid.Tables, Nothing)


            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    For l_iLoopCnt As Integer = 0 To dt.Rows.Count - 1
                        Dim sheetName As String = dt.Rows(l_iLoopCnt)("table_name").ToString
                        Try
                            ' Brackets let a name with spaces or a trailing $ be used as a table
                            ' name.
                            Dim sheetAdapter As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM [" & sheetName & "]", ExcelCon)

                            ' Maps the adapter's default source name to MyTable, so the filled
                            ' table gets that name.
                            sheetAdapter.TableMappings.Add("Table", "MyTable")

                            Dim DtSheetDataSet As New DataSet()
                            sheetAdapter.Fill(DtSheetDataSet)
                            ' Each pass replaces the grid's data source, so the grid shows the
                            ' last table that filled without error.
                            grdview.DataSource = DtSheetDataSet.Tables(0)
                            ' The adapter's Fill opens a closed connection by itself, so closing
                            ' here does not keep later passes from reading their sheets.
                            ExcelCon.Close()
                        Catch ex As Exception
                            ' A failing table is reported and the loop goes on to the next listed
                            ' table.
                            MessageBox.Show(ex.Message)
                            ExcelCon.Close()
                        End Try

                    Next
                End If
            End If

        Catch ex As System.Exception
            ' Errors outside the per-table handler are dropped silently after the close, and the
            ' grid keeps whatever source it already had.
            If ExcelCon IsNot Nothing Then ExcelCon.Close()
        End Try
    End Function

    ''' <summary>
    ''' Reads only the sheet named sheet1 into the class-level DtSet, and binds its first table,
    ''' named Employee through the mapping, to the DataGrid.
    ''' </summary>
    Public Function ImportExcel(ByVal PrmPathExcelFile As String, ByVal grdview As DataGrid)
        Dim Excel_Con As System.Data.OleDb.OleDbConnection
        Try
            Excel_Con = New System.Data.OleDb.OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0; data source='" & PrmPathExcelFile & " '; Extended Properties=Excel 8.0;")

            MyCommand = New System.Data.OleDb.OleDbDataAdapter("select * from [sheet1$]", Excel_Con)
            MyCommand.TableMappings.Add("Table", "Employee")
            DtSet = New DataSet
            ' Fill opens and closes a closed connection on its own, which is why no Open call
            ' comes before it.
            MyCommand.Fill(DtSet)
            grdview.DataSource = DtSet.Tables(0)
            Excel_Con.Close()

        Catch ex As Exception
            ' Any failure, including a missing sheet1, is shown to the user and the grid is left
            ' unchanged.
            MessageBox.Show(ex.Message)
            If Excel_Con IsNot Nothing Then Excel_Con.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the data has been written and the workbook saved; otherwise it
    ''' returns False and a_sErrorMessage holds the reason. Only the first table of a_sData is
    ''' exported, and if that table does not exist the error ends up in the message.
    ''' </summary>
    Public Function ExportToExcel(ByVal a_sFilename As String, ByVal a_sData As System.Data.DataSet, ByVal a_sFileTitle As String, ByRef a_sErrorMessage As String) As Boolean
        a_sErrorMessage = String.Empty
        Dim ls_bRetVal As Boolean = False
        Dim ta As System.Data.DataSet = Nothing


        Try
            'assign dataset to the temp dataset.
            ta = a_sData

            'create an instance of the excel application.
            Dim xlaApplication As Microsoft.Office.Interop.Excel.Application = Nothing
            Dim xlwWorkBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
            Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing

            Dim ls_rgTopLeft As Microsoft.Office.Interop.Excel.Range = Nothing
            Dim ls_rgBottomRight As Microsoft.Office.Interop.Excel.Range = Nothing

            Try
                'create a new instance of the excel application.
                xlaApplication = New Microsoft.Office.Interop.Excel.Application()

                'setting the Alert options
                xlaApplication.AlertBeforeOverwriting = False
                xlaApplication.DisplayAlerts = False

                'adding a new workbook.
                xlwWorkBook = xlaApplication.Workbooks.Add(System.Type.Missing)

                ' Saving first fixes the file name and the xlWorkbookNormal format, so the later
                ' Save writes to a_sFilename. Because alerts are turned off, an existing file at
                ' that path is replaced without a prompt.
                xlwWorkBook.SaveAs(a_sFilename, _
                                FileFormat:=Microsoft.Office.Interop.Excel.XlFileFormat.xlWorkbookNormal, _
                                Password:=System.Type.Missing, _
                                WriteResPassword:=System.Type.Missing, _
                                ReadOnlyRecommended:=System.Type.Missing, _
                                CreateBackup:=System.Type.Missing, _
                                AccessMode:=Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange, _
                                ConflictResolution:=System.Type.Missing, _
                                AddToMru:=System.Type.Missing, _
                                TextCodepage:=System.Type.Missing, _
                                TextVisualLayout:=System.Type.Missing, _
                                Local:=System.Type.Missing)

                'creating a reference to the first worksheet in the wroksheets collection.
                xlWorkSheet = CType(xlaApplication.ActiveWorkbook.ActiveSheet(), Microsoft.Office.Interop.Excel.Worksheet)
                Dim ls_sFirstRange As String = "A1"
                'COLUMN COUNT
                Dim ls_sSecondRange As String = GetColumnLetter(ta.Tables(0).Columns.Count)
                ' The target range spans one column per table column, with one extra row for the
                ' headers. For example, 10 data rows and 5 columns give A1:E11.
                Dim ls_sLastCell As String = ls_sSecondRange & (ta.Tables(0).Rows.Count + 1).ToString

                ' The range runs from A1 to the last cell and matches the array from GetData,
                ' which has Rows.Count + 1 rows and Columns.Count columns, so each array element
                ' fills exactly one cell.
                ls_rgTopLeft = xlWorkSheet.Range(ls_sFirstRange, ls_sLastCell)
                'setting the values in the Range
                ls_rgTopLeft.Value2 = GetData(ta.Tables(0))

                'Setting the Column Headers in Bold.
                xlWorkSheet.Range("A1", ls_sSecondRange & "1").Font.Bold = True

                ' Only the header row is centered; the data cells keep Excel's default alignment.
                xlWorkSheet.Range("A1", ls_sSecondRange & "1").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter

                'setting the width of the columns.
                xlWorkSheet.Range(ls_sFirstRange, ls_sLastCell).EntireColumn.AutoFit()

                'setting the file title
                If String.IsNullOrEmpty(a_sFileTitle) Then
                    ' Caption sets the title of the Excel application window, not a property
                    ' stored in the saved file.
                    xlaApplication.Caption = "untitled"
                Else
                    xlaApplication.Caption = a_sFileTitle
                End If

                'code to save as the excel file with data.
                xlwWorkBook.Save()

                ls_bRetVal = True

            Catch p_exCOM As System.Runtime.InteropServices.COMException
                'setting the error message.
                'This exception comes when the Excel application is not installed and external.
                If p_exCOM.ErrorCode() = -2147221164 Then
                    a_sErrorMessage = "Error in export: Please install Microsoft Office (Excel) to use the Export to Excel feature."
                ElseIf p_exCOM.ErrorCode() = -2146827284 Then
                    a_sErrorMessage = "Error in export: Excel allows only 65,536 maximum rows in a sheet."
                Else
                    a_sErrorMessage = "Error in export: " & p_exCOM.Message & System.Environment.NewLine & " Error: " & p_exCOM.ErrorCode()
                End If

            Catch p_ex As System.Exception
                a_sErrorMessage = "Error in export: " & p_ex.Message

            Finally
                'in the finally block releasing the instances.
                Try
                    If xlwWorkBook IsNot Nothing Then
                        xlwWorkBook.Close(Nothing, Nothing, Nothing)
                    End If

                    xlaApplication.Workbooks.Close()

                    xlaApplication.Quit()

                    If ls_rgBottomRight IsNot Nothing Then
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(ls_rgBottomRight)
                    End If

                    ' The references are released from the innermost object outward: the sheet,
                    ' then the workbook, then the application.
                    If xlWorkSheet IsNot Nothing Then
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(xlWorkSheet)
                    End If

                    If xlwWorkBook IsNot Nothing Then
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(xlwWorkBook)
                    End If

                    If xlaApplication IsNot Nothing Then
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(xlaApplication)
                    End If
                Catch
                    'no need to catch anything here.
                End Try

                'setting the variables to nothing.
                xlWorkSheet = Nothing
                xlwWorkBook = Nothing
                xlaApplication = Nothing

                ' Run the GC to collect kill of instances.
                GC.Collect()
                ' Collect followed by WaitForPendingFinalizers lets the finalizers of any
                ' remaining runtime wrappers, such as the one for ls_rgTopLeft, run before the
                ' method returns.
                GC.WaitForPendingFinalizers()
            End Try

        Catch p_ex As System.Exception
            ' Reached only by errors raised outside the inner block's own handlers.
            a_sErrorMessage = "Error in export: " & p_ex.Message
        End Try

        Return ls_bRetVal
    End Function

    ''' <summary>
    ''' Converts a 1-based column number to Excel column letters. Subtracting 1 before each Mod and
    ''' each division makes 26 map to Z rather than to A followed by a zero digit. For example, 28
    ''' gives Chr(65 + 27 Mod 26) = B, and then 27 \ 26 = 1 gives A, so the result is AB. Zero or a
    ''' negative number returns an empty string.
    ''' </summary>
    Private Function GetColumnLetter(ByVal a_iColumn As Integer) As String
        Dim ls_sLetters As String = String.Empty
        While a_iColumn > 0
            ls_sLetters = Chr(65 + ((a_iColumn - 1) Mod 26)) & ls_sLetters
            a_iColumn = (a_iColumn - 1) \ 26
        End While
        Return ls_sLetters
    End Function

    ''' <summary>
    ''' Builds a (rows + 1) by columns array for Range.Value2, in which row 0 holds the column
    ''' captions and array row r holds DataRow r - 1. Date columns become formatted text, string
    ''' columns lose their carriage returns, and DBNull values and all other types are copied as
    ''' they are.
    ''' </summary>
    Private Function GetData(ByVal a_dtData As System.Data.DataTable) As Object(,)
        'creating object
        Dim ls_oRetVal(a_dtData.Rows.Count, a_dtData.Columns.Count - 1) As Object

        Try
            'filling the headers
            For ll_iLoopCnt = 0 To a_dtData.Columns.Count - 1
                ' A DataColumn's Caption falls back to its ColumnName when no caption is set.
                ls_oRetVal(0, ll_iLoopCnt) = a_dtData.Columns(ll_iLoopCnt).Caption
            Next

            'filling the content
            Dim ldt_Date As Date = New Date()
            ' ls_Text, like ldt_Date above, supplies the type that each column is compared against
            ' in the loop, and is also reused as a scratch value.
            Dim ls_Text As String = String.Empty

            ' Array rows start at 1 because row 0 holds the headers, so the source row index is
            ' ll_RowCnt - 1.
            For ll_RowCnt = 1 To a_dtData.Rows.Count
                For ll_ColumnCnt = 0 To a_dtData.Columns.Count - 1
                    If a_dtData.Columns(ll_ColumnCnt).DataType Is ldt_Date.GetType() Then
                        If Not a_dtData.Rows(ll_RowCnt - 1)(ll_ColumnCnt) Is DBNull.Value Then
                            ' The value goes through its string form; if parsing fails, TryParse
                            ' sets ldt_Date to Date.MinValue, and that value is written.
                            Date.TryParse(a_dtData.Rows(ll_RowCnt - 1)(ll_ColumnCnt).ToString(), ldt_Date)
                            ' The cell receives text with a two-digit month, day and year followed
                            ' by a 12-hour time and AM or PM, not an Excel date serial.
                            ls_oRetVal(ll_RowCnt, ll_ColumnCnt) = ldt_Date.ToString("MM/dd/yy hh:mm tt")
                        Else
                            ls_oRetVal(ll_RowCnt, ll_ColumnCnt) = a_dtData.Rows(ll_RowCnt - 1)(ll_ColumnCnt)
                        End If
                    ElseIf a_dtData.Columns(ll_ColumnCnt).DataType Is ls_Text.GetType() Then
                        If Not a_dtData.Rows(ll_RowCnt - 1)(ll_ColumnCnt) Is DBNull.Value Then
                            ' Only carriage returns are removed and line feeds stay, so a CRLF
                            ' break becomes a single line feed inside the cell.
                            ls_Text = a_dtData.Rows(ll_RowCnt - 1)(ll_ColumnCnt).ToString().Replace(Chr(13), "")
                            ls_oRetVal(ll_RowCnt, ll_ColumnCnt) = ls_Text
                        Else
                            ls_oRetVal(ll_RowCnt, ll_ColumnCnt) = a_dtData.Rows(ll_RowCnt - 1)(ll_ColumnCnt)
                        End If
                    Else
                        ls_oRetVal(ll_RowCnt, ll_ColumnCnt) = a_dtData.Rows(ll_RowCnt - 1)(ll_ColumnCnt)
                    End If
                Next
            Next
        Catch p_ex As System.Exception
            ' An error part way through leaves the remaining elements as Nothing, and the partly
            ' filled array is still returned.
            Console.WriteLine(p_ex.Message)
        End Try

        Return ls_oRetVal
    End Function

End Class
