' A plain stand-in for Crystal Reports (a renderer that can't be had here), written for this program.
' Only the members the program calls. The .rpt file named to Load is not read: the report shows,
' exports and prints the tables of the data source given to SetDataSource, as plain text.
Imports System.Drawing
Imports System.Drawing.Printing

Namespace Global.CrystalDecisions.Shared

    Public Class ConnectionInfo
        Public Property ServerName As String = ""
        Public Property DatabaseName As String = ""
        Public Property UserID As String = ""
        Public Property Password As String = ""
    End Class

    Public Class TableLogOnInfo
        Public Property ConnectionInfo As New ConnectionInfo
    End Class

    Public Class TableLogOnInfos
    End Class

    Public Class ParameterValues
    End Class

    Public Class ParameterDiscreteValue
    End Class

    Public Enum ExportFormatType
        NoFormat = 0
        RichText = 2
        WordForWindows = 3
        Excel = 4
        PortableDocFormat = 5
        HTML32 = 6
        HTML40 = 7
        ExcelRecord = 8
    End Enum

    Public Enum ExportDestinationType
        DiskFile = 1
    End Enum

    ''' <summary>The paper is the printer's raw paper number (PaperSize.RawKind).</summary>
    Public Enum PaperSize
        DefaultPaperSize = 0
    End Enum

    Public Enum PaperOrientation
        DefaultPaperOrientation = 0
        Portrait = 1
        Landscape = 2
    End Enum

    Public Class ExportOptions
        Public Property ExportFormatType As ExportFormatType
        Public Property ExportDestinationType As ExportDestinationType = ExportDestinationType.DiskFile
        Public Property FormatOptions As Object
        Public Property DestinationOptions As Object
    End Class

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String = ""
    End Class

    Public Class PdfRtfWordFormatOptions
    End Class

    Public Class ExcelFormatOptions
        ''' <summary>
        ''' Not read: ReportText always starts each table with a header line of its column names,
        ''' whatever this is set to.
        ''' </summary>
        Public Property ExcelTabHasColumnHeadings As Boolean
    End Class

    ''' <summary>Margins in twips (1440 to the inch).</summary>
    Public Structure PageMargins
        Public leftMargin As Integer
        Public topMargin As Integer
        Public rightMargin As Integer
        Public bottomMargin As Integer
    End Structure

End Namespace

Namespace Global.CrystalDecisions.ReportSource
End Namespace

Namespace Global.CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Private _fileName As String = ""
        Private _data As New DataSet
        Private ReadOnly _database As New Database(Me)

        Public ReadOnly Property ExportOptions As New CrystalDecisions.Shared.ExportOptions
        Public ReadOnly Property PrintOptions As New PrintOptions
        Public ReadOnly Property ReportOptions As New ReportOptions
        Public ReadOnly Property SummaryInfo As New SummaryInfo

        ''' <summary>Remembers the report's file name; the file itself is not read.</summary>
        Public Sub Load(ByVal filename As String)
            If String.IsNullOrEmpty(filename) Then Throw New ArgumentException("Load report failed: no report file name was given.")
            _fileName = filename
        End Sub

        Public Sub SetDataSource(ByVal dataSet As DataSet)
            _data = If(dataSet, New DataSet)
        End Sub

        Public Sub SetDataSource(ByVal dataTable As DataTable)
            Dim oDs As New DataSet
            If dataTable IsNot Nothing Then oDs.Tables.Add(dataTable.Copy())
            _data = oDs
        End Sub

        ' The report's data all comes through SetDataSource, so there is no database to log on to.
        Public Sub SetDatabaseLogon(ByVal user As String, ByVal password As String, ByVal server As String, ByVal database As String)
        End Sub

        Public Sub SetDatabaseLogon(ByVal user As String, ByVal password As String, ByVal server As String, ByVal database As String, ByVal ignoreCase As Boolean)
        End Sub

        ''' <summary>
        ''' Does nothing in this stub, whereas Crystal Reports checks the report's tables against
        ''' its database here.
        ''' </summary>
        Public Sub VerifyDatabase()
        End Sub

        Public Sub Refresh()
        End Sub

        Public ReadOnly Property Database As Database
            Get
                Return _database
            End Get
        End Property

        ''' <summary>The file name given to Load.</summary>
        Friend ReadOnly Property FileName As String
            Get
                Return _fileName
            End Get
        End Property

        ''' <summary>The report's name: the file name given to Load, without folder and extension.</summary>
        Friend ReadOnly Property ReportName As String
            Get
                Dim sName As String = _fileName
                Dim p As Integer = Math.Max(sName.LastIndexOf("\"c), sName.LastIndexOf("/"c))
                If p >= 0 Then sName = sName.Substring(p + 1)
                If sName.ToLowerInvariant().EndsWith(".rpt") Then sName = sName.Substring(0, sName.Length - 4)
                Return sName
            End Get
        End Property

        Friend ReadOnly Property DataSource As DataSet
            Get
                Return _data
            End Get
        End Property

        ''' <summary>The tables of the data source as plain text: per table a tab-separated header line of
        ''' its column names, then one tab-separated line per row; tables are parted by an empty line.</summary>
        Friend Function ReportText() As String
            Dim sb As New System.Text.StringBuilder
            For t As Integer = 0 To _data.Tables.Count - 1
                Dim oTbl As DataTable = _data.Tables(t)
                If t > 0 Then sb.AppendLine()
                Dim sCells As New List(Of String)
                For Each oCol As DataColumn In oTbl.Columns
                    sCells.Add(Cell(oCol.ColumnName))
                Next
                sb.AppendLine(String.Join(vbTab, sCells))
                For Each oRow As DataRow In oTbl.Rows
                    If oRow.RowState = DataRowState.Deleted Then Continue For
                    sCells.Clear()
                    For Each oCol As DataColumn In oTbl.Columns
                        sCells.Add(Cell(oRow(oCol)))
                    Next
                    sb.AppendLine(String.Join(vbTab, sCells))
                Next
            Next
            Return sb.ToString()
        End Function

        Private Shared Function Cell(ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Dim s As String
            If TypeOf value Is Date AndAlso CDate(value).TimeOfDay = TimeSpan.Zero Then
                s = CDate(value).ToShortDateString()
            ElseIf TypeOf value Is Byte() Then
                s = ""
            Else
                s = Convert.ToString(value, Globalization.CultureInfo.CurrentCulture)
            End If
            Return s.Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")
        End Function

        ''' <summary>Writes the report text to ExportOptions' DiskFileDestinationOptions.DiskFileName.</summary>
        Public Sub Export()
            Dim oDest As CrystalDecisions.Shared.DiskFileDestinationOptions = TryCast(ExportOptions.DestinationOptions, CrystalDecisions.Shared.DiskFileDestinationOptions)
            If oDest Is Nothing OrElse String.IsNullOrEmpty(oDest.DiskFileName) Then Throw New InvalidOperationException("Export failed: no file name was given.")
            ExportToDisk(ExportOptions.ExportFormatType, oDest.DiskFileName)
        End Sub

        ''' <summary>
        ''' formatType is ignored, so every format gets the same tab-separated text. Crystal Reports
        ''' writes the file in the format asked for, such as PDF, Word or Excel.
        ''' </summary>
        Public Sub ExportToDisk(ByVal formatType As CrystalDecisions.Shared.ExportFormatType, ByVal fileName As String)
            IO.File.WriteAllText(fileName, ReportText())
        End Sub

        ''' <summary>The lines cut, between their tab-separated cells, into lines no wider than nWidth
        ''' points, with a tab stop every 72 points (a cell wider than nWidth keeps a line of its own).</summary>
        Private Shared Function Wrapped(ByVal sLines() As String, ByVal g As Graphics, ByVal oFont As Font, ByVal nWidth As Single) As String()
            Dim oOut As New List(Of String)
            For Each sLine As String In sLines
                Dim oCells As New List(Of String), x As Single = 0
                For Each sCell As String In sLine.Split(ControlChars.Tab)
                    Dim nStart As Single = If(oCells.Count = 0, 0!, CSng(Math.Floor(x / 72) + 1) * 72)
                    Dim w As Single = g.MeasureString(sCell, oFont).Width
                    If oCells.Count > 0 AndAlso nStart + w > nWidth Then
                        oOut.Add(String.Join(vbTab, oCells))
                        oCells.Clear()
                        nStart = 0
                    End If
                    oCells.Add(sCell)
                    x = nStart + w
                Next
                oOut.Add(String.Join(vbTab, oCells))
            Next
            Return oOut.ToArray()
        End Function

        ''' <summary>Prints the report text through System.Drawing.Printing to PrintOptions.PrinterName
        ''' (the default printer when it is empty). Pages startPageN to endPageN; 0 means from the first
        ''' or to the last page. A line wider than the page goes on in the lines below it.</summary>
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            Dim sLines() As String = ReportText().TrimEnd(ControlChars.Cr, ControlChars.Lf).Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
            Using oDoc As New PrintDocument, oFont As New Font(FontFamily.GenericMonospace, 8.0!), oFmt As New StringFormat
                oFmt.SetTabStops(0, New Single() {72.0!})
                oFmt.FormatFlags = StringFormatFlags.NoWrap
                oDoc.PrintController = New StandardPrintController
                oDoc.DocumentName = ReportName
                If Not String.IsNullOrEmpty(PrintOptions.PrinterName) Then oDoc.PrinterSettings.PrinterName = PrintOptions.PrinterName
                oDoc.PrinterSettings.Copies = CShort(Math.Max(1, nCopies))
                oDoc.PrinterSettings.Collate = collated
                PrintOptions.CopyTo(oDoc.PrinterSettings, oDoc.DefaultPageSettings)
                Dim nLine, nPage As Integer
                AddHandler oDoc.BeginPrint, Sub(s, e)
                                                nLine = 0
                                                nPage = 1
                                            End Sub
                AddHandler oDoc.PrintPage, Sub(s, e)
                                               ' Drawn in points (the page bounds are in hundredths of an inch).
                                               e.Graphics.PageUnit = GraphicsUnit.Point
                                               Dim nLineH As Single = oFont.GetHeight(72.0!)
                                               If nPage = 1 Then sLines = Wrapped(sLines, e.Graphics, oFont, e.MarginBounds.Width * 0.72!)
                                               Dim nPerPage As Integer = Math.Max(1, CInt(Math.Floor(e.MarginBounds.Height * 0.72! / nLineH)))
                                               Do While startPageN > nPage AndAlso nLine < sLines.Length
                                                   nLine += nPerPage
                                                   nPage += 1
                                               Loop
                                               Dim y As Single = e.MarginBounds.Top * 0.72!
                                               For k As Integer = 1 To nPerPage
                                                   If nLine >= sLines.Length Then Exit For
                                                   e.Graphics.DrawString(sLines(nLine), oFont, Brushes.Black, e.MarginBounds.Left * 0.72!, y, oFmt)
                                                   y += nLineH
                                                   nLine += 1
                                               Next
                                               e.HasMorePages = nLine < sLines.Length AndAlso (endPageN <= 0 OrElse nPage < endPageN)
                                               nPage += 1
                                           End Sub
                oDoc.Print()
            End Using
        End Sub
    End Class

    Public Class ReportOptions
        Public Property EnableSaveDataWithReport As Boolean
    End Class

    Public Class SummaryInfo
        Public Property ReportTitle As String = ""
    End Class

    Public Class PrintOptions
        Private _margins As CrystalDecisions.Shared.PageMargins
        Private _paperWidth As Integer = 850
        Private _paperHeight As Integer = 1100

        Public Property PrinterName As String = ""
        Public Property PaperSize As CrystalDecisions.Shared.PaperSize
        Public Property PaperOrientation As CrystalDecisions.Shared.PaperOrientation
        Public Property CustomPaperSource As PaperSource

        Public ReadOnly Property PageMargins As CrystalDecisions.Shared.PageMargins
            Get
                Return _margins
            End Get
        End Property

        Public Sub ApplyPageMargins(ByVal margins As CrystalDecisions.Shared.PageMargins)
            _margins = margins
        End Sub

        ''' <summary>Printable height in twips: the paper less the top and bottom margins.</summary>
        Public ReadOnly Property PageContentHeight As Integer
            Get
                Return If(PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Landscape, _paperWidth, _paperHeight) * 1440 \ 100 - _margins.topMargin - _margins.bottomMargin
            End Get
        End Property

        Public ReadOnly Property PageContentWidth As Integer
            Get
                Return If(PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Landscape, _paperHeight, _paperWidth) * 1440 \ 100 - _margins.leftMargin - _margins.rightMargin
            End Get
        End Property

        Public Sub CopyFrom(ByVal printerSettings As PrinterSettings, ByVal pageSettings As PageSettings)
            PrinterName = printerSettings.PrinterName
            PaperSize = CType(pageSettings.PaperSize.RawKind, CrystalDecisions.Shared.PaperSize)
            _paperWidth = pageSettings.PaperSize.Width
            _paperHeight = pageSettings.PaperSize.Height
            PaperOrientation = If(pageSettings.Landscape, CrystalDecisions.Shared.PaperOrientation.Landscape, CrystalDecisions.Shared.PaperOrientation.Portrait)
            _margins.leftMargin = pageSettings.Margins.Left * 1440 \ 100
            _margins.topMargin = pageSettings.Margins.Top * 1440 \ 100
            _margins.rightMargin = pageSettings.Margins.Right * 1440 \ 100
            _margins.bottomMargin = pageSettings.Margins.Bottom * 1440 \ 100
            CustomPaperSource = pageSettings.PaperSource
        End Sub

        ''' <summary>Hands the printer, paper, orientation and margins set here to the settings given.</summary>
        Public Sub CopyTo(ByVal printerSettings As PrinterSettings, ByVal pageSettings As PageSettings)
            If Not String.IsNullOrEmpty(PrinterName) Then printerSettings.PrinterName = PrinterName
            If PaperSize <> CrystalDecisions.Shared.PaperSize.DefaultPaperSize Then
                For Each oSize As Printing.PaperSize In printerSettings.PaperSizes
                    If oSize.RawKind = CInt(PaperSize) Then
                        pageSettings.PaperSize = oSize
                        _paperWidth = oSize.Width
                        _paperHeight = oSize.Height
                        Exit For
                    End If
                Next
            End If
            If PaperOrientation <> CrystalDecisions.Shared.PaperOrientation.DefaultPaperOrientation Then
                pageSettings.Landscape = (PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Landscape)
            End If
            If _margins.leftMargin <> 0 OrElse _margins.topMargin <> 0 OrElse _margins.rightMargin <> 0 OrElse _margins.bottomMargin <> 0 Then
                pageSettings.Margins = New Margins(_margins.leftMargin * 100 \ 1440, _margins.rightMargin * 100 \ 1440, _margins.topMargin * 100 \ 1440, _margins.bottomMargin * 100 \ 1440)
            End If
            If CustomPaperSource IsNot Nothing Then pageSettings.PaperSource = CustomPaperSource
        End Sub
    End Class

    ''' <summary>The report's tables: one per table of its data source.</summary>
    Public Class Database
        Private ReadOnly _report As ReportDocument
        Friend Sub New(ByVal report As ReportDocument)
            _report = report
        End Sub
        Public ReadOnly Property Tables As Tables
            Get
                Dim oTables As New Tables
                ' Each read of Tables builds new Table objects from the data source's table names,
                ' so logon info applied through one of them is gone at the next read. In Crystal
                ' Reports the tables belong to the report and keep the logon info applied to them.
                For Each oTbl As DataTable In _report.DataSource.Tables
                    oTables.Add(New Table(oTbl.TableName))
                Next
                Return oTables
            End Get
        End Property
    End Class

    Public Class Tables
        Implements IEnumerable
        Private ReadOnly _list As New List(Of Table)
        Friend Sub Add(ByVal oTable As Table)
            _list.Add(oTable)
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    Public Class Table
        Private _logOnInfo As New CrystalDecisions.Shared.TableLogOnInfo
        Friend ReadOnly Property Name As String
        Friend Sub New(ByVal sName As String)
            Name = sName
        End Sub
        Public ReadOnly Property LogOnInfo As CrystalDecisions.Shared.TableLogOnInfo
            Get
                Return _logOnInfo
            End Get
        End Property
        Public Sub ApplyLogOnInfo(ByVal logOnInfo As CrystalDecisions.Shared.TableLogOnInfo)
            _logOnInfo = logOnInfo
        End Sub
    End Class

    Public Class ParameterFieldDefinitions
    End Class

    Public Class ParameterFieldDefinition
    End Class

End Namespace

Namespace Global.CrystalDecisions.Windows.Forms

    Public Enum ToolPanelViewType
        None = 0
    End Enum

    Public Class ViewerEventArgs
        Inherits EventArgs
        Public Property Handled As Boolean
    End Class

    ''' <summary>Shows the report's name and title, and the tables of its data source in a grid (one
    ''' tab per table). Its Refresh button raises ReportRefresh; unless a handler sets Handled, the
    ''' report is shown again.</summary>
    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.UserControl

        Friend WithEvents lblReport As New System.Windows.Forms.Label
        Friend WithEvents btnRefresh As New System.Windows.Forms.Button
        Friend WithEvents tabTables As New System.Windows.Forms.TabControl
        Private _source As Object

        Public Event ReportRefresh(ByVal source As Object, ByVal e As ViewerEventArgs)

        ''' <summary>
        ''' ActiveViewIndex and ToolPanelView are only stored and change nothing in what the viewer
        ''' shows.
        ''' </summary>
        Public Property ActiveViewIndex As Integer
        Public Property ToolPanelView As ToolPanelViewType
        ''' <summary>
        ''' Only stored: ShowReport binds every row of each table, whereas the Crystal Reports
        ''' viewer filters the records by this formula.
        ''' </summary>
        Public Property SelectionFormula As String = ""

        Public Sub New()
            Dim pnlTop As New System.Windows.Forms.Panel
            pnlTop.Dock = System.Windows.Forms.DockStyle.Top
            pnlTop.Height = 44
            btnRefresh.Text = "Refresh"
            btnRefresh.Dock = System.Windows.Forms.DockStyle.Right
            btnRefresh.Width = 75
            lblReport.Dock = System.Windows.Forms.DockStyle.Fill
            lblReport.Font = New Font(Me.Font, FontStyle.Bold)
            pnlTop.Controls.Add(lblReport)
            pnlTop.Controls.Add(btnRefresh)
            tabTables.Dock = System.Windows.Forms.DockStyle.Fill
            Me.Controls.Add(tabTables)
            Me.Controls.Add(pnlTop)
        End Sub

        Public Property ReportSource As Object
            Get
                Return _source
            End Get
            Set(ByVal value As Object)
                _source = value
                ShowReport()
            End Set
        End Property

        Public Sub RefreshReport()
            ShowReport()
        End Sub

        Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefresh.Click
            Dim oArgs As New ViewerEventArgs
            RaiseEvent ReportRefresh(Me, oArgs)
            If Not oArgs.Handled Then ShowReport()
        End Sub

        Private Sub ShowReport()
            tabTables.TabPages.Clear()
            Dim oReport As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(_source, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            If oReport Is Nothing Then
                lblReport.Text = ""
                Exit Sub
            End If
            lblReport.Text = oReport.ReportName & vbCrLf & oReport.SummaryInfo.ReportTitle
            For Each oTbl As DataTable In oReport.DataSource.Tables
                Dim oPage As New System.Windows.Forms.TabPage(oTbl.TableName)
                Dim oGrid As New System.Windows.Forms.DataGridView
                oGrid.Name = "dgv" & oTbl.TableName
                oGrid.Dock = System.Windows.Forms.DockStyle.Fill
                oGrid.ReadOnly = True
                oGrid.AllowUserToAddRows = False
                oGrid.AllowUserToDeleteRows = False
                oGrid.DataSource = oTbl
                oPage.Controls.Add(oGrid)
                tabTables.TabPages.Add(oPage)
            Next
        End Sub
    End Class

End Namespace
