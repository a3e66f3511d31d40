' Loads a Crystal Reports template picked by the ReportName value and binds it to data read
' through OleDb. It then lets the user print it, export it to Excel, Word or PDF, or mail a PDF
' copy. On load the form reads the company's printer type from Setup_Box and may show frmPrint. It
' then settles the export folder from Config.INI and calls LoadNViewReport, which chooses the .rpt
' file and fills the data for it. Every print, export and mail handler works on the single
' ReportDocument in CRName, so each depends on LoadNViewReport having run. Most inputs, such as
' strSQL, CurrConn, TCn, the date range and the page range, are values the class reads but does
' not declare.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class rptViewer
    Dim SaleBillFormat As String
    Dim PrintDoc As New System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' PaperSize dimensions are in hundredths of an inch, so this describes a 7.6 by 7.6 inch page
    ''' named "TestPage".
    ''' </summary>
    Dim HalfPage As New System.Drawing.Printing.PaperSize("TestPage", 760, 760)
    ''' <summary>
    ''' The one report object that LoadNViewReport loads and binds and that the print, export and
    ''' mail handlers all act on.
    ''' </summary>
    Dim CRName As New ReportDocument
    ''' <summary>
    ''' Collects the tables for reports bound with ReportWithDs set. Each branch fills it under the
    ''' table name its template expects, such as Print_File, Cons_Party, Batch_Stock or TempFile.
    ''' </summary>
    Dim ds As New DataSet()
    Dim daTbl As String
    ''' <summary>
    ''' Chooses which DataSet is bound to CRName: ds when True, myDS when False.
    ''' </summary>
    Dim ReportWithDs As Boolean
    Dim da As System.Data.OleDb.OleDbDataAdapter
    ''' <summary>
    ''' i is the loop index for the paper-size search in btnPrint_Click, and rawKind keeps the
    ''' matching paper's raw kind.
    ''' </summary>
    Dim i, rawKind As Integer
    Dim RptName, RptTitle As String
    ''' <summary>
    ''' Set by report branches whose data comes from the TempFile table on TCn; after the template
    ''' loads it makes LoadNViewReport read that table into ds.
    ''' </summary>
    Dim tData As Boolean
    Dim xData, xPass, xPgSize As String
    Dim myPrinter As String
    Dim connectionString As String = MainModule.MainDataString
    Dim TempDir As String
    Dim DirName As String
    ''' <summary>
    ''' ReportPartyCode is copied from LCode at load time and used by the mail worker to find the
    ''' recipient's address.
    ''' </summary>
    Dim strFileName, ReportPartyCode As String
    ''' <summary>
    ''' Mail settings that mailerBGW_DoWork reloads from Setup_Box on every run.
    ''' </summary>
    Dim xSMTP, xPOP, xFrom, xTo, xMailName, xMyMailID As String
    Dim xPort As Integer
    Dim crtableLogoninfos As New TableLogOnInfos
    Dim crtableLogoninfo As New TableLogOnInfo
    ''' <summary>
    ''' LoadNViewReport fills this first with CurrString and a password, then switches DatabaseName
    ''' to TempData or myDataBaseName depending on tData.
    ''' </summary>
    Dim crConnectionInfo As New ConnectionInfo
    Dim CrTables As Tables
    Dim CrTable As Table
    Dim crParameterFieldDefinitions As ParameterFieldDefinitions
    Dim crParameterFieldDefinition As ParameterFieldDefinition
    Dim crParameterValues As New ParameterValues
    Dim crParameterDiscreteValue As New ParameterDiscreteValue
    Public smtpServer, userName, password As String

    ''' <summary>
    ''' These connection, command and adapter objects serve only the PURCHASE INVOICE branch, which
    ''' fills myDS with Print_File and Sale_Message from a new connection built on CurrString.
    ''' </summary>
    Private myConnection As System.Data.OleDb.OleDbConnection
    Private MyCommand As New OleDb.OleDbCommand
    Private MyCommand1 As New OleDb.OleDbCommand
    Private myDA As New OleDb.OleDbDataAdapter
    Private myDA1 As New OleDb.OleDbDataAdapter
    Private myDS As New DataSet

    ''' <summary>
    ''' Sizes the form from the main window, reads the printer type, optionally asks for print
    ''' options, picks the export folder and then loads the report. Example: a MainForm of 1366 by
    ''' 768 gives a panel of 1296 by 618 and a form of 1301 by 623.
    ''' </summary>
    Private Sub rptViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim ScreenWidth, ScreenHeight As Integer

        ScreenWidth = MainForm.Width
        ScreenHeight = MainForm.Height
        ScreenWidth = ScreenWidth - 70
        ScreenHeight = ScreenHeight - 150
        Panel1.Size = New Size(ScreenWidth, ScreenHeight)
        Me.Size = New Size(ScreenWidth + 5, ScreenHeight + 5)
        ReportPartyCode = LCode
        If ScreenResOK Then
            Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        ' The Setup_Box query needs CurrConn open, and this check is the only place the handler
        ' opens it.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Setup_Box WHERE Company_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Company_Code", CompCode & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            ' A DBNull PrinterType falls back to "Laser/InkJet". When the company has no Setup_Box
            ' row, myPrinter keeps its earlier value.
            myPrinter = IIf(IsDBNull(CurrDr.Item("PrinterType")) = False, CurrDr.Item("PrinterType"), "Laser/InkJet")
        End If
        If CurrDr.IsClosed = False Then CurrDr.Close()
        ' FormClose is reset before the dialog, so only a True set while frmPrint is open stops
        ' the load below. In that case CRName is never loaded.
        FormClose = False
        If DirectPrint = False Then
            Using x As New frmPrint()
                x.ShowDialog()
            End Using
        End If
        If FormClose Then
            Exit Sub
        End If
        DirName = ApplPath & "ExportedFile\"
        If My.Computer.FileSystem.DirectoryExists(DirName) = False Then
            My.Computer.FileSystem.CreateDirectory(DirName)
        End If
        Dim file As String = System.Windows.Forms.Application.StartupPath & "\Config.INI"
        ' The section name is passed with its trailing space exactly as written. An empty result
        ' falls back to the ExportedFile folder created above.
        txtFilePath.Text = GetString("OutReport ", "Path", "", file)
        ' Export paths are built by joining this text directly with a file name, so the folder
        ' text must end with a backslash. DirName does.
        If txtFilePath.Text = "" Then
            txtFilePath.Text = DirName
        End If
        CRV.Cursor = Cursors.Default
        LoadNViewReport()
    End Sub
    ''' <summary>
    ''' Maximizes the form and centres Panel1 in the working area, leaving out the bottom 15% of its
    ''' height. Example: an area of 1366 by 728 gives a usable height of 728 - 109.2 = 618.8, stored
    ''' as 619. A 1296 by 618 panel then gets Left (1366-1296)/2 = 35 and Top (619-618)/2 = 0.5,
    ''' which Integer conversion rounds to 0.
    ''' </summary>
    Sub Center_Form()
        Dim objScreenWidthInPixels As Integer
        Dim intUsableHeight As Integer
        objScreenWidthInPixels = Screen.PrimaryScreen.WorkingArea.Size.Width
        intUsableHeight = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)
        Me.WindowState = FormWindowState.Maximized
        Me.Panel1.Left = (objScreenWidthInPixels - Me.Panel1.Width) / 2
        Me.Panel1.Top = (intUsableHeight - Me.Panel1.Height) / 2
    End Sub
    ''' <summary>
    ''' Get always returns True and the setter stores nothing, so the property reads True after any
    ''' assignment.
    ''' </summary>
    Public Property Collate() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            value = True
        End Set
    End Property
    ''' <summary>
    ''' A new PrinterSettings starts on the system default printer, so this returns that printer's
    ''' name.
    ''' </summary>
    Private ReadOnly Property DefaultPrinterName() As String
        Get
            Dim ps As New System.Drawing.Printing.PrinterSettings
            Return ps.PrinterName
        End Get
    End Property
    ''' <summary>
    ''' Fixed sizes that a derived form may override; LoadNViewReport does not read them.
    ''' </summary>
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
    ''' These helpers only pass values to or from CRName-style PrintOptions and add no logic of
    ''' their own.
    ''' </summary>
    Private Function GetPrintPageContentHeight(ByVal myReportDocument As ReportDocument) As Integer
        Return myReportDocument.PrintOptions.PageContentHeight
    End Function

    Private Function GetPrintPageContentWidth(ByVal myReportDocument As ReportDocument) As Integer
        Return myReportDocument.PrintOptions.PageContentWidth
    End Function

    Private Sub CopyPrintOptions(ByVal myReportDocument As ReportDocument, ByVal printerSettings As Drawing.Printing.PrinterSettings, ByVal pageSettings As Drawing.Printing.PageSettings)
        myReportDocument.PrintOptions.CopyFrom(printerSettings, pageSettings)
    End Sub

    ''' <summary>
    ''' The margins are edited on a local value and reach the report only when handed back through
    ''' ApplyPageMargins.
    ''' </summary>
    Private Sub SetMargins(ByVal myReportDocument As ReportDocument, ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer)
        Dim PageMargins As PageMargins = myReportDocument.PrintOptions.PageMargins
        PageMargins.leftMargin = left
        PageMargins.topMargin = top
        PageMargins.rightMargin = right
        PageMargins.bottomMargin = bottom
        myReportDocument.PrintOptions.ApplyPageMargins(PageMargins)
    End Sub

    Private Function GetCustomPaperSource(ByVal myReportDocument As ReportDocument) As Drawing.Printing.PaperSource

        Return myReportDocument.PrintOptions.CustomPaperSource
    End Function

    ''' <summary>
    ''' Marking the event handled stops the viewer's own refresh, so the refresh button does not
    ''' re-query the data bound here.
    ''' </summary>
    Private Sub CRV_ReportRefresh(ByVal source As Object, ByVal e As CrystalDecisions.Windows.Forms.ViewerEventArgs) Handles CRV.ReportRefresh
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Picks the template and data source from ReportName, loads the template into CRName, binds
    ''' data, sets the logon and shows the result in CRV. Any exception from the chain is shown as a
    ''' message box, and the viewer keeps whatever source it had before.
    ''' </summary>
    Private Sub LoadNViewReport()
        ' The printer settings are cloned, so forcing Collate below does not change PrintDialog1's
        ' own settings.
        Dim CRPrint As Drawing.Printing.PrinterSettings = CType(PrintDialog1.PrinterSettings.Clone, Drawing.Printing.PrinterSettings)
        Dim crCRPrint As New System.Drawing.Printing.PageSettings(CRPrint)
        Dim sGRPName As String
        With crConnectionInfo
            .DatabaseName = CurrString
            .Password = "<temp-db-password>"
        End With
        ' tData and ReportWithDs are reset here because branches that need them set them, and the
        ' others rely on these defaults.
        tData = False                        'Data is not Store in TempDatase
        If Collate = False Then
            Collate = True
        End If
        If CRPrint.Collate = False Then CRPrint.Collate = True
        ReportWithDs = False
        CRV.Refresh()
        sGRPName = DefaultPrinterName
        ' Branches read either temporary tables through TCn or company data through CurrConn, so
        ' both are opened first.
        If TCn.State = ConnectionState.Closed Then TCn.Open()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Try
            ' Each branch either fills ds under the table name its template expects and sets
            ' ReportWithDs, or sets tData so TempFile is read after loading. A table name that
            ' differs from the template's table leaves that table without data.
            If ReportName = "SALE INVOICE" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter(strSQL, CurrConn)
                da.Fill(ds, "Print_File")
                ReportWithDs = True
                ' PrintFileName is joined to xReportPath with no backslash added, unlike most
                ' branches, so it must bring its own separator. APPROVAL GOODS does the same.
                RptName = xReportPath & PrintFileName
            ElseIf ReportName = "SALEWS" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter(strSQL, CurrConn)
                da.Fill(ds, "Print_File")
                ReportWithDs = True
                RptName = xReportPath & "\SaleBillWS.rpt"
            ElseIf ReportName = "SALEWSK" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter(strSQL, TCn)
                da.Fill(ds, "Tempfile")
                ReportWithDs = True
                RptName = xReportPath & "\SaleBillWSK.rpt"
            ElseIf ReportName = "SALE CHALLAN" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter(strSQL, CurrConn)
                da.Fill(ds, "Print_File")
                ReportWithDs = True
                RptName = xReportPath & "\SaleChallan.rpt"
            ElseIf ReportName = "PURCHASE INVOICE" Then
                ' ReportWithDs stays False here, so the report is bound to myDS rather than ds.
                ReportWithDs = False
                myConnection = New System.Data.OleDb.OleDbConnection(CurrString)

                MyCommand.Connection = myConnection
                MyCommand1.Connection = myConnection

                MyCommand.CommandText = strSQL
                MyCommand1.CommandText = "Select * FROM Sale_Message "

                MyCommand.CommandType = CommandType.Text
                MyCommand1.CommandType = CommandType.Text

                myDA.SelectCommand = MyCommand
                myDA1.SelectCommand = MyCommand1

                myDA.Fill(myDS, "Print_File")
                myDA1.Fill(myDS, "Sale_Message")
                RptName = xReportPath & "\Purchase.rpt"
            ElseIf ReportName = "OJP" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter(strSQL, CurrConn)
                da.Fill(ds, "Print_File")
                ReportWithDs = True
                RptName = xReportPath & "\OldPurBill.rpt"
            ElseIf ReportName = "METAL TFR" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter(strSQL, CurrConn)
                da.Fill(ds, "Print_File")
                ReportWithDs = True
                RptName = xReportPath & "\MetalTfr.rpt"
            ElseIf ReportName = "SALE REPORT" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter(strSQL, CurrConn)
                da.Fill(ds, "Cons_Party")
                ReportWithDs = True
                ' The dd/MM/yyyy format pads day and month to two digits, and the same pattern is
                ' used in every dated title below.
                RptTitle = "List of Sale Bills Between " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy")
                RptName = xReportPath & "\InvReports.rpt"
            ElseIf ReportName = "PURCHASE CHL REPORT" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter(strSQL, CurrConn)
                da.Fill(ds, "Cons_Party")
                ReportWithDs = True
                RptTitle = "List of Purchase Challans Bills Between " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy")
                RptName = xReportPath & "\InvReports.rpt"
            ElseIf ReportName = "SALE CHL REPORT" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter(strSQL, CurrConn)
                da.Fill(ds, "Cons_Party")
                ReportWithDs = True
                RptTitle = "List of Sale Challans Bills Between " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy")
                RptName = xReportPath & "\InvReports.rpt"
            ElseIf ReportName = "PURCHASE REPORT" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter(strSQL, CurrConn)
                da.Fill(ds, "Cons_Party")
                ReportWithDs = True
                RptTitle = "List of Purchase Bills Between " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy")
                RptName = xReportPath & "\InvReports.rpt"
            ElseIf ReportName = "CREDITSL REPORT" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter(strSQL, CurrConn)
                da.Fill(ds, "Cons_Party")
                ReportWithDs = True
                RptTitle = "List of Credit Sale Bills Between " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy")
                RptName = xReportPath & "\CreditReports.rpt"
            ElseIf ReportName = "STOCK SUMMARY" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter(strSQL, CurrConn)
                da.Fill(ds, "Batch_Stock")
                ReportWithDs = True
                RptTitle = ReportTital
                RptName = xReportPath & "\StockSummary.rpt"
            ElseIf ReportName = "STOCK DETAIL" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter(strSQL, CurrConn)
                da.Fill(ds, "Batch_Stock")
                ReportWithDs = True
                RptTitle = ReportTital
                RptName = xReportPath & "\StockReport.rpt"
            ElseIf ReportName = "M PAYMENT" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter(strSQL, CurrConn)
                da.Fill(ds, "BankAccountMas_Detail")
                ReportWithDs = True
                RptTitle = "Stock Summary as on date "
                RptName = xReportPath & "\BankAcDetail.rpt"
            ElseIf ReportName = "LOAN ACCOUNT" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter(strSQL, CurrConn)
                da.Fill(ds, "BankAccount_Mas")
                ReportWithDs = True
                RptTitle = "Stock Summary as on date "
                RptName = xReportPath & "\LoanAcDetail.rpt"
            ElseIf ReportName = "B STOCK SUMMARY" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter(strSQL, CurrConn)
                da.Fill(ds, "BankAccount_Mas")
                ReportWithDs = True
                RptTitle = "Stock Summary as on date "
                RptName = xReportPath & "\BankStockSummary.rpt"
            ElseIf ReportName = "H STOCK SUMMARY" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter(strSQL, CurrConn)
                da.Fill(ds, "BankAccount_Mas")
                ReportWithDs = True
                RptTitle = "Stock Summary With Wenders on date "
                RptName = xReportPath & "\BankStockSummary.rpt"
            ElseIf ReportName = "SERVICE CHARGES" Then
                ' Rows are selected by LedgerCno as a parameter, and rows with Tr_Canc = 'Y' are
                ' skipped. The title carries AcptAmt rather than a text heading.
                RptTitle = AcptAmt
                Dim cmdService As New OleDb.OleDbCommand("SELECT * FROM Print_File Where Cno=? And Tr_Canc<>'Y'", CurrConn)
                cmdService.Parameters.AddWithValue("@Cno", LedgerCno & "")
                Dim da As New System.Data.OleDb.OleDbDataAdapter(cmdService)
                da.Fill(ds, "Print_File")
                ReportWithDs = True
                ' VB has no escape sequences, so "\\" puts two backslash characters into the path.
                RptName = xReportPath + "\\ServiceBill.rpt"
            ElseIf ReportName = "SALECRN" Then
                ' The viewer's selection formula is set before ReportSource is assigned, so it
                ' applies to the template loaded below.
                CRV.SelectionFormula = Formula
                RptName = xReportPath & "\SPSummaryReport.rpt"
                RptTitle = "Sales - Credit Note Analysis for the financial year " & FinYear.ToString
                tData = True
            ElseIf ReportName = "PURCCRN" Then
                CRV.SelectionFormula = Formula
                RptName = xReportPath & "\SPSummaryReport.rpt"
                RptTitle = "Purchase - Debit Note Analysis for the financial year " & FinYear.ToString
                tData = True
            ElseIf ReportName = "ABCSALE ANALYSIS" Or ReportName = "ABCPURCHASE ANALYSIS" Then
                CRV.SelectionFormula = ""
                RptName = xReportPath & "\AbcAnalysis.rpt"
                tData = True
            ElseIf ReportName = "LTRIALSUMMARY" Then
                tData = True
                RptName = xReportPath & "\TrialSummarySl.rpt"
                RptTitle = "Summary Ledger Trial between " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy")
            ElseIf ReportName = "GTRIALSUMMARY" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter(strSQL, TCn)
                da.Fill(ds, "TempFile")
                ReportWithDs = True
                RptName = xReportPath & "\TrialSummaryGl.rpt"
                RptTitle = "Summary Group Trial between " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy")
            ElseIf ReportName = "LTRIALDETAIL" Then
                tData = True
                RptName = xReportPath & "\TrialDetailSl.rpt"
                RptTitle = "Detailed Ledger Trial between " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy")
            ElseIf ReportName = "GTRIALDETAIL" Then
                tData = True
                RptName = xReportPath & "\TrialDetailGl.rpt"
                RptTitle = "Detailed Grouped Trial between " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy")
            ElseIf ReportName = "ITMABC ANALYSIS" Then
                CRV.SelectionFormula = Formula
                RptName = xReportPath & "\ItemAbcAnalysis.rpt"
                RptTitle = "Itemize ABC Analysis between date " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy")
                tData = True
            ElseIf ReportName = "ITMXYZ ANALYSIS" Then
                CRV.SelectionFormula = Formula
                RptName = xReportPath & "\ItemXYZAnalysis.rpt"
                RptTitle = "Itemize XYZ Analysis between date " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy")
                tData = True

            ElseIf ReportName = "TRADING" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter("Select * From TempFile", TCn)
                da.Fill(ds, "TempFile")
                ReportWithDs = True
                RptName = xReportPath & "\TradingAccount.rpt"
                RptTitle = "Trading Acount between dates " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy")
            ElseIf ReportName = "CASHPAYMENT" Or ReportName = "CASHRECEIVED" Then
                ' These two voucher branches fill TempFile and also set tData. The Contains check
                ' after loading then keeps TempFile from being filled a second time.
                Dim da As New System.Data.OleDb.OleDbDataAdapter("Select * From TempFile", TCn)
                da.Fill(ds, "TempFile")
                ReportWithDs = True
                RptName = xReportPath & "\CashVoucher.rpt"
                tData = True
            ElseIf ReportName = "CHQPAYMENT" Or ReportName = "CHQRECEIVED" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter("Select * From TempFile", TCn)
                da.Fill(ds, "TempFile")
                ReportWithDs = True
                RptName = xReportPath & "\ChequeVoucher.rpt"
                tData = True
            ElseIf ReportName = "PNL" Then
                tData = True
                RptName = xReportPath & "\ProfitNLoss.rpt"
                RptTitle = "Profit And Loss Acount between dates " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy")
            ElseIf ReportName = "PROFITNLOSSNEW" Then
                tData = True
                RptName = xReportPath & "\ProfitNLossNew.rpt"
                RptTitle = "Profit And Loss Acount between dates " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy")
            ElseIf ReportName = "BALSHEET" Then

                tData = True
                RptName = xReportPath & "\BalSheet.rpt"
                RptTitle = "Balance Sheet between dates " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy")
            ElseIf ReportName = "BALSHEETNEW" Then

                tData = True
                RptName = xReportPath & "\BalSheetNew.rpt"
                RptTitle = "Balance Sheet between dates " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy")
            ElseIf ReportName = "JVPRINT" Then
                RptName = xReportPath & "\Voucher.rpt"
                tData = True
            ElseIf ReportName = "CASHBANKDET" Then
                tData = True
                RptName = xReportPath & "\CashBankBookDetailed.rpt"
                RptTitle = "Party Ledger Between " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy")
            ElseIf ReportName = "PARTY LEDGER" Then
                tData = True
                RptName = xReportPath & "\PartyLedger.rpt"
                RptTitle = "Party Ledger Between " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy")
            ElseIf ReportName = "ACCLIST" Then
                tData = True
                RptName = xReportPath & "\AccList.rpt"
                RptTitle = ReportTital
            ElseIf ReportName = "DAYBK" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter(strSQL, CurrConn)
                da.Fill(ds, "Party_Ledger")
                ReportWithDs = True
                RptName = xReportPath & "\DayBook.rpt"
                RptTitle = "Day Book between " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy")

            ElseIf ReportName = "TRADING_GROUPED" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter("Select * From TempFile", TCn)
                da.Fill(ds, "TempFile")
                ReportWithDs = True
                RptName = xReportPath & "\TradingAccountGrouped.rpt"
                RptTitle = "Trading Acount between dates " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy")
            ElseIf ReportName = "PNL2" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter("Select * From TempFile", TCn)
                da.Fill(ds, "TempFile")
                ReportWithDs = True
                RptName = xReportPath & "\ProfitNLossOld.rpt"
                RptTitle = "Profit And Loss Acount between dates " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy")
            ElseIf ReportName = "INCOME" Or ReportName = "EXPENSES" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter(strSQL, CurrConn)
                da.Fill(ds, "Print_File")
                ReportWithDs = True
                ' With a SQL database the SQL variant of the income and expense template is used.
                If DatabaseType = "SQL" Then
                    RptName = xReportPath & "\INEXB_SQL.rpt"
                Else
                    RptName = xReportPath & "\INEXB.rpt"
                End If
                RptTitle = "Day Book between " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy")

            ElseIf ReportName = "GSTR3B" Then
                tData = True
                RptName = xReportPath & "\GSTR3B.rpt"
                RptTitle = ReportTital

            ElseIf ReportName = "APPROVAL GOODS" Then
                Dim da As New System.Data.OleDb.OleDbDataAdapter(strSQL, CurrConn)
                da.Fill(ds, "Print_File")
                ReportWithDs = True
                RptName = xReportPath & PrintFileName

            ElseIf ReportName = "BARCODE" Then
                tData = True
                RptName = xReportPath & "\BarCodePrint.rpt"

            End If
            ' An unmatched ReportName leaves RptName with whatever it held before, and Load
            ' receives that value.
            CRName.Load(RptName)
            If ReportWithDs Then
                CRName.SetDataSource(ds)
            Else
                CRName.SetDataSource(myDS)
            End If

            ' When tData is set and no branch above filled it, the TempFile table from TCn is
            ' filled into ds only after the first SetDataSource call. That is why ds is bound a
            ' second time below: the report has to see the added table. TempData then becomes the
            ' database name instead of myDataBaseName.
            With crConnectionInfo
                If tData Then
                    Dim da As New OleDb.OleDbDataAdapter("Select * From TempFile", TCn)
                    If Not ds.Tables.Contains("TempFile") Then da.Fill(ds, "TempFile")
                    ReportWithDs = True
                    .DatabaseName = TempData
                    xData = TempData
                Else
                    .DatabaseName = myDataBaseName
                    xData = myDataBaseName
                End If
            End With
            If ReportWithDs Then
                CRName.SetDataSource(ds)
            End If
            ' Access logons use the fixed user "Admin", while other databases use myUserId. Both
            ' name myDataBaseName, because crConnectionInfo is never applied to CRName here.
            If DatabaseType = "ACCESS" Then
                CRName.SetDatabaseLogon("Admin", myPassword, myServerName, myDataBaseName, True)
                ' VerifyDatabase makes the report check its tables against the current source
                ' before it is shown.
                CRName.VerifyDatabase()
            Else
                CRName.SetDatabaseLogon(myUserId, myPassword, myServerName, myDataBaseName)
                CRName.VerifyDatabase()
            End If
            CRV.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None

            CRName.SummaryInfo.ReportTitle = RptTitle
            ' The report is not saved with its data, so any saved copy holds only the layout.
            CRName.ReportOptions.EnableSaveDataWithReport = False
            ' Assigning the source and then refreshing the viewer and the document redraws it with
            ' the data bound above.
            CRV.ReportSource = CRName
            CRV.RefreshReport()
            CRV.Refresh()
            CRName.Refresh()
            ' CurrConn is reopened if it closed during loading, because later handlers expect to
            ' query it.
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The body is empty, so calling this on the form does nothing; the logon above goes through
    ''' CRName.SetDatabaseLogon.
    ''' </summary>
    Public Overridable Sub SetDatabaseLogon(ByVal user As String, ByVal password As String, ByVal server As String, ByVal database As String)


    End Sub
    ''' <summary>
    ''' Sets all four margins to 350, which is about a quarter inch in Crystal's twip units
    ''' (350/1440 ≈ 0.24). It then targets the named printer and prints one uncollated copy of pages
    ''' nPgFrom to nPgTo.
    ''' </summary>
    Private Sub PrintReport(ByVal printerName As String)
        Dim margins As CrystalDecisions.Shared.PageMargins = CRName.PrintOptions.PageMargins
        margins.bottomMargin = 350
        margins.leftMargin = 350
        margins.rightMargin = 350
        margins.topMargin = 350
        CRName.PrintOptions.ApplyPageMargins(margins)

        CRName.PrintOptions.PrinterName = printerName

        CRName.PrintToPrinter(1, False, nPgFrom, nPgTo)

    End Sub
    ''' <summary>
    ''' Sends TextFileName to sPrinterName as raw data, then reads PrintFile.RTF from the export
    ''' folder and prints a PrintDocument named after it. FileMode.Open throws if that RTF file is
    ''' missing.
    ''' </summary>
    Private Sub PrintRTFFile()
        Dim txtfilecontent As String
        RawPrinterHelper.SendFileToPrinter(sPrinterName, TextFileName)

        Dim myprintDocument As New System.Drawing.Printing.PrintDocument
        Dim rtfFile As String = txtFilePath.Text & "PrintFile.RTF"

        myprintDocument.DocumentName = rtfFile

        Using myfilestream As New System.IO.FileStream(rtfFile, System.IO.FileMode.Open)
            Using myStreamReader As New System.IO.StreamReader(myfilestream)
                txtfilecontent = myStreamReader.ReadToEnd()
            End Using
        End Using
        myprintDocument.Print()
    End Sub
    ''' <summary>
    ''' Applies one connection built from the shared server, database and credential values to every
    ''' table of the given report. Each table's LogOnInfo is taken, its ConnectionInfo is replaced
    ''' and the result is applied back, because editing the retrieved object alone does not reach
    ''' the table.
    ''' </summary>
    Shared Sub Sub_CRCrystalLogon(ByRef rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument)
        Dim crtableLogoninfo As New TableLogOnInfo
        Dim crConnectionInfo As New ConnectionInfo
        crConnectionInfo.ServerName = myServerName
        crConnectionInfo.DatabaseName = myDataBaseName
        crConnectionInfo.UserID = myUserId
        crConnectionInfo.Password = myPassword
        Dim CrTables As Tables
        CrTables = rpt.Database.Tables
        For Each CrTable As Table In CrTables

            crtableLogoninfo = CrTable.LogOnInfo
            crtableLogoninfo.ConnectionInfo = crConnectionInfo
            CrTable.ApplyLogOnInfo(crtableLogoninfo)
        Next
    End Sub

    ''' <summary>
    ''' Loads DiffFileFormatRpt.rpt from the working directory and writes it there in the format
    ''' named by the format string.
    ''' </summary>
    Private Sub ExportCrystalReport()
        'Create a boolean variable.
        Dim notexported As Boolean = True
        'Create new instance of the Report Document object.
        Dim crReportDocument As New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        'Load the report.
        crReportDocument.Load("DiffFileFormatRpt.rpt")
        'Set the connection.
        crReportDocument.SetDatabaseLogon("username", "password", "server", "database")
        'Create required variables.
        Dim format As String
        Dim formatType As CrystalDecisions.Shared.ExportFormatType
        format = "Excel"
        ' Enum.Parse matches the member name, so "Excel" picks the first Case and writes
        ' reportExcel.xls. A name that matches no member throws ArgumentException.
        formatType = CType(System.Enum.Parse(GetType(CrystalDecisions.Shared.ExportFormatType), format), CrystalDecisions.Shared.ExportFormatType)
        Select Case formatType
            Case ExportFormatType.Excel
                crReportDocument.ExportToDisk(formatType, "reportExcel.xls")
            Case ExportFormatType.ExcelRecord
                crReportDocument.ExportToDisk(formatType, "reportExcel.xls")
            Case ExportFormatType.HTML32
                crReportDocument.ExportToDisk(formatType, "reporthtml.html")
            Case ExportFormatType.HTML40
                crReportDocument.ExportToDisk(formatType, "reporthtml.html")
            Case ExportFormatType.NoFormat
                crReportDocument.ExportToDisk(formatType, "reportExcel.xls")
            Case ExportFormatType.PortableDocFormat
                crReportDocument.ExportToDisk(formatType, "reportpdf.pdf")
            Case ExportFormatType.RichText
                crReportDocument.ExportToDisk(formatType, "reportrtf.rtf")
            Case ExportFormatType.WordForWindows
                crReportDocument.ExportToDisk(formatType, "reportdoc.doc")
        End Select

    End Sub
    ''' <summary>
    ''' The body is empty, so calling it prints nothing; printing goes through
    ''' CRName.PrintToPrinter.
    ''' </summary>
    Public Overridable Sub PrintToPrinter( _
    ByVal nCopies As Integer, ByVal collated As Boolean, _
    ByVal startPageN As Integer, ByVal endPageN As Integer)

    End Sub
    ''' <summary>
    ''' Runs on the BackgroundWorker. It reloads the mail settings, exports CRName to a PDF in the
    ''' export folder, looks up the party's address and passes everything to EmailSender. Port 587
    ''' applies only when Setup_Box has no row; otherwise PORT replaces it, and Val turns
    ''' non-numeric text into 0.
    ''' </summary>
    Private Sub mailerBGW_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles mailerBGW.DoWork
        xPort = 587
        xSMTP = ""
        xPOP = ""
        xFrom = ""
        xTo = ""
        xMailName = ""
        xPass = ""
        xMyMailID = ""
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Setup_Box WHERE Company_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Company_Code", CompCode & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            xSMTP = CurrDr.Item("smtp").ToString
            xPOP = CurrDr.Item("POP").ToString
            xMailName = CurrDr.Item("DisplayName").ToString
            xFrom = CurrDr.Item("YourID").ToString
            xPass = CurrDr.Item("MailPassword").ToString
            xPort = Val(CurrDr.Item("PORT").ToString)
            xMyMailID = CurrDr.Item("YourMailID").ToString
        End If
        If CurrDr.IsClosed = False Then CurrDr.Close()

        Dim PDFFileName As String
        ' The attachment name joins the party code, report name and bill number with no
        ' separators. For example, LCode "P01", ReportName "SALE INVOICE" and LedgerBillNo "45"
        ' give "P01SALE INVOICE45.pdf".
        PDFFileName = LCode & ReportName & LedgerBillNo
        Dim crDiskFileDestinationOptions As New DiskFileDestinationOptions()
        Dim crFormatTypeOptions As New PdfRtfWordFormatOptions()
        Dim crExportOptions As New ExportOptions
        ' The new ExportOptions is replaced by CRName's own options object, so the settings below
        ' change the report's export options directly.
        crExportOptions = CRName.ExportOptions
        crExportOptions.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.Excel
        crExportOptions.FormatOptions = crFormatTypeOptions
        ' The format is set to Excel first and then to PDF; only the last assignment counts.
        crExportOptions.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
        crExportOptions.ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
        crDiskFileDestinationOptions.DiskFileName = txtFilePath.Text & PDFFileName & ".pdf"
        Try
            ' An existing file of the same name is deleted first. Any failure to delete is
            ' ignored, and the export below then fails if the file is still locked.
            If FileExists(crDiskFileDestinationOptions.DiskFileName) Then
                System.IO.File.Delete(crDiskFileDestinationOptions.DiskFileName)
            End If
        Catch exd As Exception
        End Try

        Try
            crExportOptions.DestinationOptions = crDiskFileDestinationOptions
            CRName.Export()
        Catch ex As Exception
            MsgBox("Please select the correct file saving path.")
            Exit Sub
        End Try

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()


        CurrCmd = New OleDb.OleDbCommand("SELECT PR_EMAIL FROM Party_Detail WHERE Pr_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Pr_Code", ReportPartyCode & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            xTo = CurrDr.Item("PR_EMAIL").ToString
        End If
        If CurrDr.IsClosed = False Then CurrDr.Close()
        ' A blank party address or one stored as "-" makes the user type one in.
        If xTo = "" Or xTo = "-" Then xTo = InputBox("Enter recipient Email Address ")

        EmailSender(xFrom, xMailName, xTo, "Hi", "Please find enclosed the attachment", xPass, xPort, crDiskFileDestinationOptions.DiskFileName)
        mailerBGW.Dispose()
    End Sub
    ''' <summary>
    ''' Opens frmPrint with DirectPrint cleared and the page size from cpSize, and goes on only if
    ''' the dialog sets DirectPrint.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        DirectPrint = False
        sPgSize = cpSize
        Using x As New frmPrint()
            x.ShowDialog()
        End Using
        If DirectPrint Then
            Dim sGRPName As String = sPrinterName
            xPgSize = sPgSize
            ' The paper list comes from PrintDoc's printer, which starts as the default printer.
            ' The name match is exact, and when nothing matches, the report's paper size is left
            ' as it was.
            For i = 0 To PrintDoc.PrinterSettings.PaperSizes.Count - 1
                If PrintDoc.PrinterSettings.PaperSizes(i).PaperName = xPgSize Then
                    ' RawKind is the driver's raw paper number, which is then handed to Crystal as
                    ' a number.
                    rawKind = PrintDoc.PrinterSettings.PaperSizes(i).RawKind
                    CRName.PrintOptions.PaperSize = rawKind
                    Exit For
                End If
            Next
            If sPrinterName = "" Then
                CRName.PrintOptions.PrinterName = sGRPName
                ' CopyTo copies the report's print options into PrintDoc's printer and page
                ' settings.
                CRName.PrintOptions.CopyTo(PrintDoc.PrinterSettings, PrintDoc.DefaultPageSettings)
            Else
                CRName.PrintOptions.PrinterName = sPrinterName
                CRName.PrintOptions.CopyTo(PrintDoc.PrinterSettings, PrintDoc.DefaultPageSettings)
            End If
            ' For the listed report names on a Dot Matrix printer, the prepared text file is sent
            ' raw instead of printing the Crystal report, and FormClose is set.
            If (ReportName = "AREAWISEOUT" Or ReportName = "OUTSTANDING STATEMENT" Or ReportName = "PROFB_ITEM" Or ReportName = "SASAWITHOUTVAL" Or ReportName = "SASAWITHVAL" Or ReportName = "CREDIT NOTE" Or ReportName = "DEBIT NOTE" Or ReportName = "BTOBSTAX") And myPrinter = "Dot Matrix" And DirectPrint Then
                RawPrinterHelper.SendFileToPrinter(sPrinterName, TempDir & "\" & TextFileName)
                FormClose = True
                Exit Sub
            Else
                ' Prints iNCopy collated copies of pages nPgFrom to nPgTo.
                CRName.PrintToPrinter(iNCopy, True, nPgFrom, nPgTo)
            End If

        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exports CRName to an .xls file whose name the user types, with column headings on the
    ''' worksheet. Cancelling the InputBox returns an empty name, so the file becomes ".xls" in the
    ''' export folder.
    ''' </summary>
    Private Sub btxExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btxExcel.Click
        Dim FileName As String
        Dim crDiskFileDestinationOptions As New DiskFileDestinationOptions()
        Dim crFormatTypeOptions As New ExcelFormatOptions()
        Dim myexportOptions As New ExportOptions
        myexportOptions = CRName.ExportOptions
        crFormatTypeOptions.ExcelTabHasColumnHeadings = True
        myexportOptions.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.Excel
        myexportOptions.FormatOptions = crFormatTypeOptions
        myexportOptions.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.Excel
        myexportOptions.ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile

        FileName = InputBox("Enter the File Name", "")
        crDiskFileDestinationOptions.DiskFileName = txtFilePath.Text & FileName & ".xls"
        Try
            myexportOptions.DestinationOptions = crDiskFileDestinationOptions
            CRName.Export()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as the Excel export, but writes a .doc file in Word format through the report's
    ''' own export options.
    ''' </summary>
    Private Sub btnWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWord.Click
        Dim FileName As String
        Dim crDiskFileDestinationOptions As New DiskFileDestinationOptions()
        Dim crFormatTypeOptions As New PdfRtfWordFormatOptions()
        Dim myexportOptions As New ExportOptions
        myexportOptions = CRName.ExportOptions

        myexportOptions.FormatOptions = crFormatTypeOptions
        myexportOptions.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.WordForWindows
        myexportOptions.ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile

        FileName = InputBox("Enter File Name", "")
        crDiskFileDestinationOptions.DiskFileName = txtFilePath.Text & FileName & ".doc"
        Try
            myexportOptions.DestinationOptions = crDiskFileDestinationOptions
            CRName.Export()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Exports to a .pdf file named by the user. The format is set to Excel and then to PDF, and
    ''' only the last one counts. Export errors show just the message, while anything else in the
    ''' setup shows the full exception text.
    ''' </summary>
    Private Sub btnExportPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportPdf.Click
        Try
            Dim FileName As String
            Dim crDiskFileDestinationOptions As New DiskFileDestinationOptions()
            Dim crFormatTypeOptions As New PdfRtfWordFormatOptions()
            Dim myexportOptions As New ExportOptions
            myexportOptions = CRName.ExportOptions
            myexportOptions.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.Excel
            myexportOptions.FormatOptions = crFormatTypeOptions
            myexportOptions.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
            myexportOptions.ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile

            FileName = InputBox("Enter File Name", "")
            crDiskFileDestinationOptions.DiskFileName = txtFilePath.Text & FileName & ".pdf"
            Try
                myexportOptions.DestinationOptions = crDiskFileDestinationOptions
                CRName.Export()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Catch exm As Exception
            MsgBox(exm.ToString)
        End Try


    End Sub

    ''' <summary>
    ''' The worker flags are set on every click. The IsBusy check keeps a second click from starting
    ''' another mail run while one is still running.
    ''' </summary>
    Private Sub btnMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMail.Click
        mailerBGW.WorkerSupportsCancellation = True
        mailerBGW.WorkerReportsProgress = True
        If mailerBGW.IsBusy Then Exit Sub
        mailerBGW.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Lets the user pick the export folder and adds a trailing backslash, since export paths are
    ''' joined to this text directly. Cancelling leaves the current path unchanged.
    ''' </summary>
    Private Sub lnkFileSave_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFileSave.LinkClicked
        Dim dlg As FolderBrowserDialog = New FolderBrowserDialog()


        If dlg.ShowDialog() = DialogResult.OK Then
            txtFilePath.Text = dlg.SelectedPath
            If Not txtFilePath.Text.EndsWith("\") Then txtFilePath.Text = txtFilePath.Text & "\"
        End If
        txtFilePath.Text = txtFilePath.Text
    End Sub
End Class
