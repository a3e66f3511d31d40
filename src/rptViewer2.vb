' Loads a Crystal Reports barcode label report, fills it from the TempFile table read over an OLE
' DB connection, and either shows it in the viewer or sends it straight to a printer. On form load
' a frmPrint dialog is shown first unless DirectPrint is set, and then LoadNViewReport does the
' work. The report document, connection info and export options are form fields shared by all
' methods. ConvertToWord writes the report to a Word file, and PrintDocToPrinter and CheckPrint
' read that path back from diskOpts, so an export must come before either printing path.
' SetReportPageSize picks a paper by name for a fixed printer and applies it to the same report.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Windows.Forms

Public Class rptViewer2
    Dim RptName As String
    ''' <summary>
    ''' The single report document that LoadNViewReport loads and that the export, page-size and
    ''' printing methods all reuse.
    ''' </summary>
    Dim CRName As New ReportDocument
    Dim crtableLogoninfos As New TableLogOnInfos()
    Dim crtableLogoninfo As New TableLogOnInfo()
    Dim crConnectionInfo As New ConnectionInfo()
    Dim CrTables As Tables
    Dim CrTable As Table
    Dim ReportWithDS As String
    Dim tData As String
    Dim xData As String
    Dim xPass As String
    Dim RptTitle As String
    ''' <summary>
    ''' Raw paper number that LoadNViewReport finds by paper name and copies into the report's
    ''' PaperSize.
    ''' </summary>
    Dim rawKind As Integer
    Dim ds As New DataSet
    Dim PrintDoc As New PrintDocument
    Dim i As Integer
    Dim xPgSize As String
    Dim xBarCodeFilePath As String
    Dim FName As String
    Dim exportOpts As New ExportOptions
    Dim diskOpts As New DiskFileDestinationOptions()
    Dim docfile As New PdfRtfWordFormatOptions()
    Dim objWdDoc As Object
    Dim objWord As Object

    Private Sub rptViewer2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Destination file that ConvertToWord exports to through diskOpts.
        xBarCodeFilePath = "F:\BarCodePrint.doc"
        ' The dialog is modal, so LoadNViewReport runs only after it closes.
        If DirectPrint = False Then
            Using oForm As New frmPrint
                oForm.ShowDialog()
            End Using
        End If

        LoadNViewReport()

    End Sub

    Public Property Collate() As Boolean
        Get
            Return True
        End Get

        Set(ByVal value As Boolean)
            value = True
        End Set
    End Property

    ''' <summary>
    ''' A new PrinterSettings starts out pointing at the system default printer, so this returns
    ''' that printer's name.
    ''' </summary>
    Private ReadOnly Property DefaultPrinterName() As String
        Get
            Dim oPS As New Printing.PrinterSettings
            Return oPS.PrinterName
        End Get
    End Property
    Public Overridable ReadOnly Property PageContentHeight() As Integer
        Get
            Return 600
        End Get
    End Property

    Public Overridable ReadOnly Property PageContentWidth() As Integer
        Get
            Return 1000
        End Get
    End Property

    ''' <summary>
    ''' Reads the height held in the report's own print options, unlike PageContentHeight, which
    ''' returns a fixed 600.
    ''' </summary>
    Private Function GetPrintPageContentHeight(ByVal myReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument) As Integer

        Return myReportDocument.PrintOptions.PageContentHeight
    End Function

    ''' <summary> Gets Page content width. </summary>
    ''' <param name="myReportDocument"> The report document. </param>
    ''' <returns> The print page content width. </returns>
    Private Function GetPrintPageContentWidth(ByVal myReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument) As Integer

        Return myReportDocument.PrintOptions.PageContentWidth
    End Function

    ''' <summary> Copies printer settings and page settings to the report print options. </summary>
    ''' <param name="myReportDocument"> The report document. </param>
    ''' <param name="printerSettings">  The printer settings.</param>
    ''' <param name="pageSettings">     The page settings. </param>

    Private Sub CopyPrintOptions(ByVal myReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument, _
     ByVal printerSettings As System.Drawing.Printing.PrinterSettings, _
     ByVal pageSettings As System.Drawing.Printing.PageSettings)
        myReportDocument.PrintOptions.CopyFrom(printerSettings, pageSettings)
    End Sub

    ''' <summary> Sets the four margins for a print job. </summary>
    ''' <param name="myReportDocument"> The report document. </param>
    ''' <param name="left">             The left margin for the print job. </param>
    ''' <param name="top">              The top margin for the print job. </param>
    ''' <param name="right">            The right margin for the print job. </param>
    ''' <param name="bottom">           The bottom margin for the print job. </param>

    Private Sub SetMargins(ByVal myReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer)
        ' Reads the current margins, overwrites all four, and hands them back through
        ' ApplyPageMargins, which is the call that applies them to the report.
        Dim pageMargins As PageMargins
        pageMargins = myReportDocument.PrintOptions.PageMargins
        pageMargins.leftMargin = left
        pageMargins.topMargin = top
        pageMargins.rightMargin = right
        pageMargins.bottomMargin = bottom
        myReportDocument.PrintOptions.ApplyPageMargins(pageMargins)
    End Sub

    ''' <summary> Gets custom paper source. </summary>
    ''' <param name="myReportDocument"> The report document. </param>
    ''' <returns> The custom paper source. </returns>

    Private Function GetCustomPaperSource(ByVal myReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument) As System.Drawing.Printing.PaperSource
        Return myReportDocument.PrintOptions.CustomPaperSource
    End Function

    Private Sub CRV_ReportRefresh(ByVal source As Object, ByVal e As CrystalDecisions.Windows.Forms.ViewerEventArgs)

        ' Marking the event handled tells the viewer the refresh is dealt with, so its default
        ' refresh does not run.
        e.Handled = True
    End Sub


    Private Sub LoadNViewReport()

        ' Forces the TempFile branch below, so the MainData branch runs only if this assignment
        ' changes.
        tData = True
        RptName = xReportPath & "\BarCodePrint.rpt"
        CRName.Load(RptName)

        With crConnectionInfo
            ' The database name set here is overwritten in the next block, so only the later value
            ' reaches the report tables.
            .DatabaseName = CurrString : xData = CurrString
            .Password = "TempAc" : xPass = "TempAc"
        End With

        Dim oDA As OleDb.OleDbDataAdapter
        With crConnectionInfo

            If tData Then
                ' Reads every TempFile row into a table of the same name in ds, which is bound to
                ' the report further down.
                oDA = New OleDb.OleDbDataAdapter("Select * From TempFile", TCn)
                oDA.Fill(ds, "TempFile")
                ReportWithDS = True
                .DatabaseName = TempData
                xData = TempData
            Else
                .DatabaseName = MainData : xData = MainData
            End If

            .Password = "TempAc"
            xPass = "TempAc"
        End With

        ' Binding the data set makes the report show those rows rather than run its own query.
        If ReportWithDS Then CRName.SetDataSource(ds)

        CrTables = CRName.Database.Tables
        ' Gives each table in the report the same connection info before VerifyDatabase checks
        ' them.
        For Each CrTable In CrTables
            crtableLogoninfo = CrTable.LogOnInfo
            crtableLogoninfo.ConnectionInfo = crConnectionInfo
            CrTable.ApplyLogOnInfo(crtableLogoninfo)
        Next

        ' The value from sPgSize is replaced a few lines down, so the paper search always looks
        ' for "USER".
        xPgSize = sPgSize
        Dim pName As String
        pName = "TSC TTP-244 Pro"
        xPgSize = "USER"
        Dim pSize As String

        CrystalReportViewer1.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        'Set Report Size from here
        For i = 0 To PrintDoc.PrinterSettings.PaperSizes.Count - 1
            pSize = PrintDoc.PrinterSettings.PaperSizes.Item(i).PaperName
            ' PrintDoc was never given a printer, so this searches the default printer's paper
            ' list.
            If PrintDoc.PrinterSettings.PaperSizes.Item(i).PaperName = xPgSize Then
                ' Reads the raw paper number of the matching PaperSize. If no paper is named
                ' "USER", rawKind keeps its earlier value, which is 0 on first load.
                rawKind = PrintDoc.PrinterSettings.PaperSizes.Item(i).RawKind
                Exit For
            End If
        Next
        CRName.SummaryInfo.ReportTitle = RptTitle

        ' Checks the report against its data source before it is shown or printed.
        CRName.VerifyDatabase()
        CRName.ReportOptions.EnableSaveDataWithReport = False
        ' The raw paper number is used directly as the report's paper size; on first load with no
        ' match it is 0.
        CRName.PrintOptions.PaperSize = rawKind
        CrystalReportViewer1.ReportSource = CRName
        CrystalReportViewer1.RefreshReport()
        CrystalReportViewer1.Refresh()
        CRName.Refresh()
        ' Prints one uncollated copy of pages nPgFrom to nPgTo. It then resets DirectPrint so the
        ' next open shows the dialog, and queues Close through BeginInvoke because the form is
        ' still inside its Load handler. The Try guards the direct Close.
        If DirectPrint Then
            CRName.PrintToPrinter(1, False, nPgFrom, nPgTo)
            DirectPrint = False
            CrystalReportViewer1.Dispose()
            Me.BeginInvoke(New MethodInvoker(AddressOf Close))
            Try
                Me.Close()
            Catch ex As Exception
            End Try

        End If


    End Sub

    Private Sub ConvertToWord()
        ' Reuses the report's own ExportOptions and sets them for a Word file written to
        ' xBarCodeFilePath. On an error the message is shown and the method returns without a
        ' file.
        exportOpts = CRName.ExportOptions
        exportOpts.FormatOptions = docfile
        exportOpts.ExportFormatType = ExportFormatType.WordForWindows
        exportOpts.ExportDestinationType = ExportDestinationType.DiskFile
        diskOpts.DiskFileName = xBarCodeFilePath
        Try
            exportOpts.DestinationOptions = diskOpts
            CRName.Export()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub PrintDocToPrinter()
        Dim sPrName As String = "TSC TTP-644M Pro"
        Dim sPgName As String = "User (100X18)"
        Dim objExcelApp As New Microsoft.Office.Interop.Excel.Application

        ' Starts Word through late binding and opens a new document based on the exported file. It
        ' switches Word's active printer before PrintOut so the job goes to that printer.
        objWord = CreateObject("Word.Application")
        objWdDoc = objWord.Documents.Add(diskOpts.DiskFileName)
        objWord.Visible = False


        objWdDoc.application.activeprinter = sPrName
        objWdDoc.PrintOut()
    End Sub

    Private Sub CheckPrint()
        Dim sInfo As New ProcessStartInfo
        Dim PrintProcess As New Process
        ' Prints the exported file through the shell "PrintTo" verb, which hands the file and the
        ' quoted printer name to the application registered for its type.
        Dim wFileName As String = diskOpts.DiskFileName()
        Dim sPrinterName As String = "TSC TTP-244 Pro"
        Try
            PrintProcess.StartInfo.CreateNoWindow = True
            PrintProcess.StartInfo.UseShellExecute = True
            PrintProcess.StartInfo.FileName = wFileName
            'set the argument to the name of the printer you want to print on
            PrintProcess.StartInfo.Arguments = """" & sPrinterName & """"
            PrintProcess.StartInfo.Verb = "PrintTo"
            PrintProcess.StartInfo.CreateNoWindow = True
            PrintProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            'start printing
            PrintProcess.Start()
            'wait until the process has exited, with a limit on the number of checks
            Dim i As Int16
            i = 0
            ' Polls every 10 seconds for at most 100 checks, so it waits up to about 1000 seconds
            ' before closing the process handle either way.
            If PrintProcess.HasExited = False Then
                Do While PrintProcess.HasExited = False
                    Threading.Thread.Sleep(10000)
                    i += 1
                    If i >= 100 Then
                        Exit Do
                    End If
                Loop
            End If
            'then close the process
            PrintProcess.Close()
            PrintProcess.Dispose()
            ' Clearing the variable keeps Finally from disposing it a second time. If an exception
            ' is thrown first, Finally does the disposal.
            PrintProcess = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If PrintProcess IsNot Nothing Then PrintProcess.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Searches a fixed printer's papers for the trimmed name; with no match the report is left
    ''' unchanged. For example, " User " finds a paper named "User" and its RawKind becomes the
    ''' report's paper size. Orientation 1 gives Portrait and any other value gives Landscape.
    ''' </summary>
    Public Sub SetReportPageSize(ByVal mPaperSize As String, _
                        ByVal PaperOrientation As Integer)
        Try
            Dim ps As New Printing.PrinterSettings
            Dim paperSize As Printing.PaperSize = Nothing
            'Set your Printer Name here
            ps.PrinterName = "TSC TTP-244 Pro"
            For i As Integer = 0 To ps.PaperSizes.Count() - 1
                If ps.PaperSizes(i).PaperName = mPaperSize.Trim Then
                    paperSize = ps.PaperSizes(i)
                    Exit For
                End If
            Next
            If Not paperSize Is Nothing Then
                With CRName.PrintOptions
                    .PrinterName = "TSC TTP-244 Pro"
                    ' Set the Paper Size
                    .PaperSize = paperSize.RawKind
                End With
                ' IIf evaluates both enum values and returns an Object, which is then converted to
                ' the PaperOrientation property type.
                CRName.PrintOptions.PaperOrientation = IIf(PaperOrientation = 1, CrystalDecisions.Shared.PaperOrientation.Portrait, CrystalDecisions.Shared.PaperOrientation.Landscape)
            End If
            paperSize = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message(), _
            "Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try



    End Sub

End Class
