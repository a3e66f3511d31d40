Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Threading
Imports System.Text
Imports Microsoft.Office.Interop
Imports Microsoft.Win32.Registry
Imports System.Net
Imports System.Net.Mail
Imports System.IO
Imports System.IO.FileStream


''' <summary>
''' Holds the shared state of a Windows Forms accounting and stock program as public module fields,
''' and supplies the helpers that read and change it. ReOpenConnection builds the shared connection
''' strings from the server settings and the INI file. LoadParameters then fills the company and
''' financial-year fields. Later helpers read those fields (CompCode, rFinStart, rFinEnd,
''' SysDateFormate, DatabaseType) when they build SQL. Balance-correction routines open their own
''' connection from CurrString inside a transaction, while the monthly report helpers write into
''' Tempfile through TCn. Other helpers spell amounts in words, complete typed dates, read and write
''' INI values, pad print text, draw barcodes, send mail and export grids to Excel, often returning
''' results through module fields.
''' </summary>
Module MainModule
    ''' <summary>
    ''' LoadParameters fills the company details below with apostrophes doubled and carriage returns
    ''' removed, so they can be placed inside single-quoted SQL literals as they stand.
    ''' </summary>
    Public CompName As String
    ''' <summary>
    ''' A CompCode of 000 makes SaleCrn and PurcDrn drop the company filter and total every company.
    ''' </summary>
    Public CompCode As String
    Public CompLstno As String
    Public CompGstNo As String
    Public CompDlNo As String
    Public CompPan As String

    Public CommCode As String
    Public CommName As String
    Public CompTin As String
    Public ModifyMode As Boolean
    Public CompAddress As String
    Public CompCity As String
    Public CompPin As String
    Public CPhone As String
    Public CompFax As String
    Public DemoExpire As String
    Public SoftwarePath As String
    Public FinYear As String
    Public BatchSelected As String
    Public BatchID As Integer
    Public ReturnDate As String
    Public ItemTableName As String
    Public xValidDate As String
    Public PartyRate As Integer
    ''' <summary>
    ''' FinStart and FinEnd are the open financial year's dates as read from Paramfile; SaleCrn,
    ''' PurcDrn and GetTCSAmt count from FinStart.
    ''' </summary>
    Public FinStart As Date
    Public FinEnd As Date
    ''' <summary>
    ''' DatabaseType picks the connection style in ReOpenConnection (SQL, SQLEXPRESS, or anything
    ''' else for Access). LoadParameters builds DateValue literals only when it is exactly ACCESS,
    ''' and GetTCSAmt does so whenever it is neither SQL nor SQLEXPRESS.
    ''' </summary>
    Public DatabaseType As String
    Public DeleteConfirm As String
    Public BType As String
    Public BSeries As String
    Public PkgType As String
    Public ReportName As String
    Public ReportType As String
    Public BillType As String
    Public IHelpType As String
    Public FORMULA As String
    Public FORMULA1 As String
    Public FORMULA2 As String
    Public FORMULA3 As String
    Public FORMULA4 As String
    Public GetItem As String
    Public GetParty As String
    Public GetCompany As String
    Public GetSalesMan As String
    Public GetUser As String
    Public CompType As String
    Public HasBranches As String
    Public myBarCode As String
    Public IsDemo As String
    ''' <summary>
    ''' SysDateFormate is A when the machine reads dates month first and B when it reads them day
    ''' first, as set by GetSystemDateFormate; ConvertDate, LoadParameters and GetTCSAmt branch on
    ''' it.
    ''' </summary>
    Public SysDateFormate As String
    Public VerText As String
    Public DataName As String
    Public ReportTital As String
    ''' <summary>
    ''' RecoBal and RecobalType hold the reconciled balance as a positive amount plus its side, Dr
    ''' or Cr, as left by GetRecoBankBalance.
    ''' </summary>
    Public RecoBal As Double
    Public RecobalType As String
    ''' <summary>
    ''' The server, database, user and password here feed both the OleDb string and SqlString built
    ''' in ReOpenConnection.
    ''' </summary>
    Public myServerName As String
    Public myDataBaseName As String
    Public myUserId As String
    Public myPassword As String
    Public myOnLineServerName As String
    Public myOnLineDataBaseName As String
    Public myOnLineUserId As String
    Public myOnLinePassword As String
    ''' <summary>
    ''' rFinStart and rFinEnd are SQL date literals ready to drop into a BETWEEN clause:
    ''' DateValue('...') expressions for Access, quoted MM/dd/yyyy text otherwise.
    ''' </summary>
    Public rFinStart As String
    Public rFinEnd As String
    Public DelRsn As String
    Public PapOrient As String
    Public ScreenResOK As Boolean
    Public ccPhone As String
    Public PartysPAN As String
    Public ApplyTCS As String
    ''' <summary>
    ''' The amount by which the party's running bill total exceeds the TCS threshold, left here by
    ''' GetTCSAmt.
    ''' </summary>
    Public TSCAmoutForDeduction As Double
    Public PrintFileName As String
    Public PrintGridViewOK As Boolean
    Public GroupCode As String
    ''' <summary>
    ''' The last total computed by CountStringValue.
    ''' </summary>
    Public CodeStringTotal As Integer
    Public PrintYN As Boolean

    Public ccCode As String
    Public ccName As String
    ''' <summary>
    ''' FirstString and SecondString carry NumToChr's last lookup back to NtoC; each NumToChr call
    ''' overwrites both.
    ''' </summary>
    Public FirstString As String
    Public SecondString As String
    ''' <summary>
    ''' AcptAmt holds the last amount spelled in words by NtoC.
    ''' </summary>
    Public AcptAmt As String
    Public ChrDisp As String
    Public MainDataString As String
    Public TempDataString As String
    Public NameOfDay As String
    Public VchrType As String
    Public BtSlNo As Integer

    Public MainData As String
    Public TempData As String
    Public Today As String


    Public dFromDate As Date
    Public dToDate As Date
    Public cpSize As String
    Public FromDate As String
    Public ToDate As String
    Public ManCode As String
    Public getDate As String
    Public Required As String
    Public ChangeBatch As String
    Public ItemType As String
    Public ItemBtno As String
    Public ItemBtExp As String
    Public GridColumn As Integer
    Public EnableBarCode As String
    Public ICode As String
    Public IName As String
    Public CCode As String
    Public CName As String
    Public LCode As String
    Public LName As String
    Public IPack As String
    Public IGeneric As String
    Public trnAddModi As String
    Public ReportHeader As String
    Public ItemSp As Double
    Public ItemTax As Double
    Public ItemMrp As Double
    Public ItemExc As Double
    Public ItemSur As Double
    Public ItemCp As Double
    Public ItemTrd As Double
    Public ItemConv As Double
    Public ItemBalance As Double
    Public BatchBalance As Double
    Public ItemQty As Double
    Public ItemScm As Double
    Public QNo As String
    Public QDt As String
    Public QParty As String
    Public MultiSelect As String
    Public DirectPrint As Boolean
    Public globSearchString As String
    ''' <summary>
    ''' Set by PasswdForToday to today's date as eight digits: month, day, then year.
    ''' </summary>
    Public SuperUserPass As String
    Public EnterKey As Boolean
    Public OldX As Integer
    Public OldY As Integer
    Public PCbal As String
    Public RptHdr As String
    Public PrintOutForm As String
    Public myPrinter As String
    Public yf As String
    Public mf As String
    Public df As String
    Public yt As String
    Public mt As String
    Public dt As String
    Public NoBalance As String
    ''' <summary>
    ''' ReturnMonthName sets MounthNumVal to the month's place in an April-to-March year, with April
    ''' as 1 and March as 12.
    ''' </summary>
    Public MounthNumVal As Integer
    Public IMetal As String
    Public LinesPerPage As Integer
    Public CrLm As Double
    Public CrRm As Double
    Public CrTm As Double
    Public CrBm As Double

    Public ShowCode As String
    Public ShowBatch As String
    Public ShowExpiry As String

    Public SaleBillFormat As String

    Public NotSelected As Boolean
    Public PartyCity As String
    Public PartyState As String
    ''' <summary>
    ''' CityExist reports whether the last GetCityState call found the city.
    ''' </summary>
    Public CityExist As Boolean
    Public myImage As String
    Public myImageType As Integer
    Public TextBillName As String
    Public ItemRawFinish As String
    Public TodaysPass As String
    Public BtHold As String
    Public FormClose As Boolean
    Public BatQty As Double
    Public BatPureWt As Double
    Public BatWt As Double
    Public MetalPurity As Double
    Public MetalWstg As Double
    Public BatPurity As Double
    Public BatWstg As Double
    Public BtPacking As Double
    Public BatchBadla As Double
    Public TextFileName As String
    Public publicWhatdate As String

    Public PartyAccNo As String
    Public InvoiceType As String
    Public DataBaseName As String
    Public ComputerName As String
    Public DataPassword As String
    ''' <summary>
    ''' GetTCSAmt builds FromDateString and ToDateString as SQL date literals, in the same two
    ''' styles as rFinStart.
    ''' </summary>
    Public FromDateString As String
    Public ToDateString As String
    Public DataPath As String
    Public xReportPath As String
    Public ApplPath As String
    Public ProcedureName As String
    ''' <summary>
    ''' PaPaLedger and GroupCode are set together by CorrectLedgerBalance, GetRecoBankBalance and
    ''' GotPaPa. They hold the ledger's parent (or the ledger itself when it has none) and its group
    ''' code.
    ''' </summary>
    Public PaPaLedger As String
    ''' <summary>
    ''' The signed closing balance from CorrectLedgerBalance: positive for debit, negative for
    ''' credit.
    ''' </summary>
    Public PartyCBAL As Double
    Public TagEntryNo As Integer
    Public TextVoucherNo As String
    Public TextSeries As String
    Public ShowPreview As String
    Public LedgerBillNo As String
    Public LedgerCno As String
    Public LedgerSeries As String
    Public PrName As String
    Public PrCode As String
    Public LedgerParty As String
    Public BillLedger As Boolean
    Public H1 As String
    Public H2 As String
    Public H3 As String
    Public S1 As String
    Public S2 As String
    Public S3 As String
    Public TagAmountType As String
    Public AmountToTag As Double
    ''' <summary>
    ''' The full path of the download folder made by FolderCreation.
    ''' </summary>
    Public FolderName As String
    Public nPgFrom As Integer
    Public nPgTo As Integer
    ''' <summary>
    ''' A UserStatus of Organiser skips the finish-date stop in LoadParameters.
    ''' </summary>
    Public UserStatus As String
    Public UserName As String
    Public ReqAutho As String
    Public CanAutho As String

    Public CurrDate As String
    Public FirstActivation As Boolean

    ''' <summary>
    ''' The shared command object; most helpers replace it with a new OleDbCommand bound to CurrConn
    ''' or TCn rather than reuse its settings.
    ''' </summary>
    Public CurrCmd As New OleDbCommand
    Public SqlCon As New SqlConnection
    Public SqlCmd As New SqlCommand

    ''' <summary>
    ''' A FilterCode of SALE INVOICE makes GetTCSAmt total sales; any other value totals purchases.
    ''' </summary>
    Public FilterCode As String
    Public PartyType As String
    ''' <summary>
    ''' CorrectItemBalance sets this to BAL followed by the company code.
    ''' </summary>
    Public CBal As String

    Public Declare Function SQLConfigDataSource Lib "ODBCCP32.DLL" (ByVal hwndParent As Integer, ByVal fRequest As Integer, ByVal lpszDriver As String, ByVal lpszAttributes As String) As Integer

    'NOTE: These routines allow your application to access INI files found in the Windows directory.

    Private Const ODBC_ADD_SYS_DSN As Short = 4        ' Add a system DSN
    Private Const ODBC_CONFIG_DSN As Short = 2        ' Configure (edit) DSN
    Private Const ODBC_REMOVE_DSN As Short = 3        ' Remove a DSN


    ''' <summary>
    ''' Creates the DOWNLOADFILES folder under ApplPath when it is missing. ApplPath must already
    ''' end with a path separator, because the name is joined to it without one.
    ''' </summary>
    Public Sub FolderCreation()
        Dim CreateDir As String
        Dim RootDir As String

        CreateDir = "DOWNLOADFILES"
        RootDir = Microsoft.VisualBasic.Left(Application.StartupPath, 10)
        FolderName = ApplPath + CreateDir

        If System.IO.Directory.Exists(FolderName) Then
        Else
            System.IO.Directory.CreateDirectory(FolderName)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds CurrString and CurrConn for the configured DatabaseType, then rebuilds SqlString
    ''' and SqlCon. Every path returns True, so a caller cannot learn of a failure from the result.
    ''' </summary>
    Public Function ReOpenConnection()
        Dim FileName As String
        Dim xPath

        ' CONFIG.INI beside the executable supplies the Access data path and the report path.
        FileName = Application.StartupPath + "\config.INI"
        If DatabaseType = "SQL" Then
            ' The connection is opened and closed at once only to test the string; CurrConn is
            ' left closed for later callers to open.
            Try
                CurrString = "Provider=sqloledb;Data Source=" & myServerName & ";Initial Catalog=" & myDataBaseName & ";User Id=" & myUserId & ";Password=" & myPassword & ";Trusted_Connection=True;"
                CurrConn = New OleDbConnection(CurrString)
                CurrConn.Open()
                CurrConn.Close()
            Catch ex As Exception
                ' The second attempt adds Integrated Security=SSPI so that a Windows login is
                ' used; if this also fails, frmLocate is shown.
                Try
                    CurrString = "Provider=sqloledb;Data Source=" & myServerName & ";Initial Catalog=" & myDataBaseName & ";User Id=" & myUserId & ";Password=" & myPassword & ";Integrated Security=SSPI;Trusted_Connection=True;"
                    CurrConn = New OleDbConnection(CurrString)
                    CurrConn.Open()
                    CurrConn.Close()
                Catch ex1 As Exception
                    frmLocate.Show()
                End Try
            End Try
        ElseIf DatabaseType = "SQLEXPRESS" Then
            ' This targets the named instance SQLEXPRESS on the local machine; a failure is
            ' swallowed, leaving CurrConn built but untested.
            Try
                CurrString = "Provider=sqloledb;Data Source=.\SQLEXPRESS;Initial Catalog=" & myDataBaseName & ";User Id=" & myUserId & ";Password=" & myPassword & ";"

                CurrConn = New OleDbConnection(CurrString)
                CurrConn.Open()
                CurrConn.Close()
            Catch ex As Exception
            End Try
        Else
            ' The Access data path comes from the INI section named Data, the company code and the
            ' financial year, so each company and year can point at its own file; this connection
            ' is built but not opened.
            xPath = GetString("Data " & CompCode & " " & FinYear, "Path", "", FileName)
            xReportPath = GetString("Report ", "Path", "", FileName)
            CurrString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;Jet OLEDB:Database Password=<DB_PASSWORD>;data source=" & xPath

            CurrConn = New OleDbConnection(CurrString)
        End If
        SqlString = "Data Source=" & myServerName & ";Initial Catalog=" & myDataBaseName & ";User ID=" & myUserId & ";Password=" & myPassword & ";"
        SqlString = "workstation id=(Local);packet size=4096;persist security info=True;data source=" & myServerName & ";initial catalog=" & myDataBaseName & ";User ID=" & myUserId & ";Password=" & myPassword & ";"

        ' SqlCon is rebuilt from the server settings on every path, whatever DatabaseType is, and
        ' is left unopened.
        SqlCon = New SqlConnection(SqlString)
        Return True
    End Function

    ''' <summary>
    ''' Detects the system date order by parsing 01/02/03: a month of 1 means month first (A), a
    ''' month of 2 means day first (B). Any other outcome leaves SysDateFormate as it was. Call it
    ''' before ConvertDate, LoadParameters or GetTCSAmt, which branch on the result.
    ''' </summary>
    Public Function GetSystemDateFormate()
        Dim ZeroDate As String
        ZeroDate = "01/02/03"
        If Month(ZeroDate) = 1 Then
            SysDateFormate = "A"
        ElseIf Month(ZeroDate) = 2 Then
            SysDateFormate = "B"
        End If
        Return SysDateFormate
    End Function

    ''' <summary>
    ''' The path of CONFIG.INI beside the executable. GetInteger, GetBoolean and Flush always use
    ''' it, while GetString and the Write routines take a file name from the caller.
    ''' </summary>
    Private strFilename As String = Application.StartupPath & "\CONFIG.INI" 'Holder for the INI filename

    Public ReadOnly Property FileName() As String
        Get
            Return strFilename
        End Get
    End Property

    ''' <summary>
    ''' Reads through a 256-character buffer, so longer values come back cut short. When the key is
    ''' missing, the API copies Default into the buffer. If both the value and Default are empty,
    ''' the length is 0 and the function returns Nothing rather than an empty string.
    ''' </summary>
    Public Function GetString(ByVal Section As String, ByVal Key As String, ByVal [Default] As String, ByVal strFilename As String) As String
        'This function retrieves the string data for the specified
        'section and key combination from the specified ini file.

        Dim intLength As Integer

        Dim sb As New System.Text.StringBuilder(256)

        intLength = GetPrivateProfileString(Section, Key, [Default], sb, sb.Capacity, strFilename)

        If intLength > 0 Then
            GetString = Left(sb.ToString, intLength)
        End If

    End Function

    Public Function GetInteger(ByVal Section As String, ByVal Key As String, ByVal [Default] As Integer) As Integer

        'This function retrieves an integer value for the specified
        'section and key combination from the specified ini file.

        'The Win32 API GetPrivateProfileInt function returns a default
        'value if the specified key cannot be found in the ini file
        'or if the value is not numeric.  If the value is numeric, but
        'is not an integer value, then the GetPrivateProfileInt truncates
        'the value to return an integer.

        GetInteger = GetPrivateProfileInt(Section, Key, [Default], strFilename)

    End Function

    ''' <summary>
    ''' Only a stored value of exactly 1 reads as True; any other number reads as False.
    ''' </summary>
    Public Function GetBoolean(ByVal Section As String, ByVal Key As String, ByVal [Default] As Boolean) As Boolean

        'This function retrieves a boolean value for the specified
        'section and key combination from the specified ini file.

        GetBoolean = GetPrivateProfileInt(Section, Key, CInt([Default]), strFilename) = 1

    End Function

    ''' <summary>
    ''' The Flush that follows acts on CONFIG.INI, whatever IniFileName names.
    ''' </summary>
    Public Sub WriteString(ByVal Section As String, ByVal Key As String, ByVal Value As String, ByVal IniFileName As String)

        'Writes a string to the specified section and key. Calls
        'the Win32 API WritePrivateProfileString function and Flush function
        'to write the string.

        Call WritePrivateProfileString(Section, Key, Value, IniFileName)

        Flush()
    End Sub

    ''' <summary>
    ''' Stores the number as decimal text through WriteString, which already flushes, so the Flush
    ''' here repeats that step.
    ''' </summary>
    Public Sub WriteInteger(ByVal Section As String, ByVal Key As String, ByVal Value As Integer, ByVal IniFileName As String)

        'Writes an integer to the specified section and key using the
        'WriteString subroutine and Flush function.

        Call WriteString(Section, Key, CStr(Value), IniFileName)

        Flush()

    End Sub


    ''' <summary>
    ''' CInt turns True into -1 and False into 0, so those are the texts that reach the file.
    ''' </summary>
    Public Sub WriteBoolean(ByVal Section As String, ByVal Key As String, ByVal Value As Boolean, ByVal IniFileName As String)

        'Writes a boolean to the specified section and key using the
        'WriteString and Flush function.

        Call WriteString(Section, Key, CStr(CInt(Value)), IniFileName)

        Flush()

    End Sub
    ''' <summary>
    ''' Passing zeros for section, key and value asks Windows to write its cached copy of the named
    ''' INI file to disk, here always CONFIG.INI.
    ''' </summary>
    Private Sub Flush()

        'This subroutine forces cached data to be written to the file immediately.

        FlushPrivateProfileString(0, 0, 0, strFilename)

    End Sub

    ''' <summary>
    ''' Loads the Paramfile row for the company and year into the company fields and sets FinStart,
    ''' FinEnd, rFinStart and rFinEnd. It then checks the finish date and reads the company's state
    ''' from Setup_Box. CurrConn must already be built by ReOpenConnection, and SysDateFormate and
    ''' DatabaseType must be set. The connection is opened here when closed and is left open.
    ''' </summary>
    Public Sub LoadParameters(ByVal myCompCode As String, ByVal myFinYear As String)
        Dim xDate As Date

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select * from Paramfile Where Company_Code=? And Financial_Year=?", CurrConn)
        ' Nothing is sent as an empty string so that both positional parameters always bind; OleDb
        ' matches them by order, not by their @ names.
        CurrCmd.Parameters.AddWithValue("@CompanyCode", If(myCompCode, ""))
        CurrCmd.Parameters.AddWithValue("@FinancialYear", If(myFinYear, ""))
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            ' Doubling apostrophes lets these values sit inside single-quoted SQL literals built
            ' elsewhere, such as the Tempfile inserts that embed CompName; O'Neil becomes O''Neil.
            CompCode = Replace(CurrDr("Company_Code").ToString, "'", "''")
            CompCode = Replace(CompCode, Chr(13), "")
            CompName = Replace(CurrDr("Company_Name").ToString, "'", "''")
            CompName = Replace(CompName, Chr(13), "")
            CompAddress = Replace(CurrDr("Company_Address").ToString, "'", "''")
            CompAddress = Replace(CompAddress, Chr(13), "")
            CompCity = Replace(CurrDr("Company_City").ToString, "'", "''")
            CompCity = Replace(CompCity, Chr(13), "")
            CompPin = Replace(CurrDr("Company_Pin").ToString, "'", "''")
            CompPin = Replace(CompPin, Chr(13), "")
            CPhone = Replace(CurrDr("Company_Phone").ToString, "'", "''")
            CPhone = Replace(CPhone, Chr(13), "")
            CompFax = Replace(CurrDr("Company_Fax").ToString, "'", "''")
            CompFax = Replace(CompFax, Chr(13), "")
            CompLstno = Replace(CurrDr("Company_LST_TINNO").ToString, "'", "''")
            CompLstno = Replace(CompLstno, Chr(13), "")
            CompGstNo = Replace(CurrDr("Company_GSTNO").ToString, "'", "''")
            CompGstNo = Replace(CompGstNo, Chr(13), "")
            CompDlNo = Replace(CurrDr("Company_DLNo").ToString, "'", "''")
            CompDlNo = Replace(CompDlNo, Chr(13), "")
            CompTin = Replace(CurrDr("Company_Lst_TinNo").ToString, "'", "''")
            CompTin = Replace(CompTin, Chr(13), "")
            ' The PAN and commodity fields are copied without doubling apostrophes.
            CompPan = CurrDr("Company_Pan").ToString
            CompPan = Replace(CompPan, Chr(13), "")
            CommCode = CurrDr("Comodity_Code").ToString
            CommName = CurrDr("Comodity").ToString
            ' A missing image name or image type falls back to an empty string or 0.
            myImage = IIf(Not IsDBNull(CurrDr("ImageFileName")), CurrDr("ImageFileName"), "")
            myImageType = IIf(Not IsDBNull(CurrDr("ImageType")), CurrDr("ImageType"), 0)
            FinYear = CurrDr("Financial_Year").ToString

            ' Access needs DateValue('...') around the date, so the literal follows the system
            ' date format. For SQL Server the date is spelled MM/dd/yyyy with two-digit month and
            ' day, so 1 April 2024 becomes '04/01/2024'.
            If DatabaseType = "ACCESS" Then
                ' A null start or end date falls back to today.
                FinStart = DateValue(IIf(Not IsDBNull(CurrDr("Start_Date")), CurrDr("Start_Date"), Now))
                FinEnd = DateValue(IIf(Not IsDBNull(CurrDr("End_Date")), CurrDr("End_Date"), Now))
                rFinStart = "DateValue('" & FinStart & "')"
                rFinEnd = "DateValue('" & FinEnd & "')"
            Else
                ' On this path both dates must be present: a null cannot convert to Date and
                ' raises an error.
                FinStart = CurrDr("Start_Date")
                FinEnd = CurrDr("End_Date")
                Dim s_day As String = DateAndTime.Day(FinStart)
                Dim s_month As String = Month(FinStart)
                Dim s_year As String = Year(FinStart)
                s_day = s_day.PadLeft(2, "0")
                s_month = s_month.PadLeft(2, "0")

                Dim e_day As String = DateAndTime.Day(FinEnd)
                Dim e_month As String = Month(FinEnd)
                Dim e_year As String = Year(FinEnd)
                e_day = e_day.PadLeft(2, "0")
                e_month = e_month.PadLeft(2, "0")
                If SysDateFormate = "A" Then
                    rFinStart = s_month & "/" & s_day & "/" & s_year
                    rFinEnd = e_month & "/" & e_day & "/" & e_year
                Else
                    rFinStart = s_month & "/" & s_day & "/" & s_year
                    rFinEnd = e_month & "/" & e_day & "/" & e_year
                End If
                rFinStart = "'" & rFinStart & "'"
                rFinEnd = "'" & rFinEnd & "'"
            End If
            ' A missing FINISHDATE counts as today, which is not earlier than today, so the check
            ' passes.
            xDate = DateValue(IIf(Not IsDBNull(CurrDr("FINISHDATE")), CurrDr("FINISHDATE"), Now))
            CurrDr.Close()
            ' Users whose status is Organiser are never stopped. Application.Exit only asks the
            ' message loop to end, so this method still goes on to the Setup_Box query.
            If xDate < Date.Now.Date And UserStatus <> "Organiser" Then
                MsgBox("Your DEMO PERIOD is END. Please contect the local vander.")
                Application.Exit()
            End If
        Else
            ' When no row matches, the company fields keep whatever values they had before.
            MsgBox("Your data is not prepare for this finincial year setting. Open financial year first and then try.")
        End If

        ' myState stays unchanged when the company has no Setup_Box row.
        CurrCmd = New OleDbCommand("Select State from Setup_Box Where Company_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@CompanyCode", If(myCompCode, ""))
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            myState = CurrDr("State").ToString
        End If
        CurrDr.Close()


        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
    End Sub

    ''' <summary>
    ''' Spells an amount in Indian-style capital words as RUPEES ... ONLY and also stores it in
    ''' AcptAmt. The rupee digits are consumed from the left in groups: ARAB for 10–11 digits,
    ''' KARORE for 8–9, LAKH for 6–7, THOUSAND for 4–5, HUNDRED for 3, then the last two. The two
    ''' decimals of the 0.00 text become paise. Only whole parts of up to 11 digits are spelled. For
    ''' example, 125050.75 gives ONE LAKH TWENTY FIVE THOUSAND FIFTY AND PAISE SEVENTY FIVE, with
    ''' some doubled spaces.
    ''' </summary>
    Public Function NtoC(ByVal getnum)
        Dim num As String
        Dim tried As String
        Dim chk As Integer
        Dim frth As String
        Dim scnd As String
        Dim dumy4 As String = ""
        Dim dumy5 As String = ""
        num = Format(getnum, "0.00")
        ' tried holds the paise as text, for example 75 from 125050.75; Val drops a leading zero,
        ' so 05 becomes 5.
        tried = Right(num, 2)
        tried = Val(tried)
        ' Int drops the fraction, and the digit count chk picks the first group to spell.
        num = Int(getnum)
        chk = Len(num)

        ' for crore
        If chk = 11 Or chk = 10 Then
            If chk = 11 Then
                frth = Left(num, 2)

            Else
                frth = Left(num, 1)
            End If
            ' Values below 21 have their own word (x0 to x20). From 21 up, the tens word (y2 to
            ' y9) is followed by the units word, so 35 becomes THIRTY FIVE and 30 becomes THIRTY
            ' with an empty units word.
            If Val(frth) < 21 Then
                frth = "x" & LTrim(Str(Val(frth)))
                NumToChr(frth)
                dumy4 = dumy4 & FirstString & " ARAB "


            Else
                scnd = "y" & Left(frth, 1)
                frth = "x" & Right(frth, 1)
                NumToChr(scnd)
                dumy4 = dumy4 & SecondString
                NumToChr(frth)
                dumy4 = dumy4 & " " & FirstString & " ARAB "


            End If
            ' Keeps the lower nine digits, then Val strips leading zeros, so chk falls to the next
            ' group that has a non-zero digit. For 10000000005, the KARORE, LAKH, THOUSAND and
            ' HUNDRED groups are all skipped, giving TEN ARAB FIVE.
            num = Right(num, 9)
            chk = Len(LTrim(Str(Val(num))))
            num = LTrim(Str(Val(num)))

        End If
        'for lacs crore lacs
        If chk = 9 Or chk = 8 Then
            If chk = 9 Then
                frth = Left(num, 2)

            Else
                frth = Left(num, 1)
            End If
            If Val(frth) < 21 Then
                frth = "x" & LTrim(Str(Val(frth)))
                NumToChr(frth)
                dumy4 = dumy4 & FirstString & " KARORE "

            Else
                scnd = "y" & Left(frth, 1)
                frth = "x" & Right(frth, 1)
                NumToChr(scnd)
                dumy4 = dumy4 & SecondString
                NumToChr(frth)
                dumy4 = dumy4 & " " & FirstString & " KARORE "


            End If
            ' The same narrowing applies: the lower seven digits remain and any zeros in front of
            ' them are dropped.
            num = Right(num, 7)
            chk = Len(LTrim(Str(Val(num))))
            num = LTrim(Str(Val(num)))
        End If
        '  for thousand thousand
        If chk = 7 Or chk = 6 Then
            If chk = 7 Then
                frth = Left(num, 2)

            Else
                frth = Left(num, 1)
            End If
            If Val(frth) < 21 Then
                frth = "x" & LTrim(Str(Val(frth)))
                NumToChr(frth)
                dumy4 = dumy4 & FirstString & " LAKH "
            Else
                scnd = "y" & Left(frth, 1)
                frth = "x" & Right(frth, 1)
                NumToChr(scnd)
                dumy4 = dumy4 & SecondString
                NumToChr(frth)
                dumy4 = dumy4 & " " & FirstString & " LAKH "
            End If
            ' Keeps the last five digits. For 100005, the remainder 00005 shrinks to 5, so
            ' THOUSAND and HUNDRED are skipped and the result reads ONE LAKH FIVE.
            num = Right(num, 5)
            chk = Len(LTrim(Str(Val(num))))
            num = LTrim(Str(Val(num)))
        End If
        ' for thausand
        If chk = 5 Or chk = 4 Then
            If chk = 5 Then
                frth = Left(num, 2)
            Else
                frth = Left(num, 1)
            End If

            If Val(frth) < 21 Then
                frth = "x" & LTrim(Str(Val(frth)))
                NumToChr(frth)
                dumy4 = dumy4 & FirstString & " THOUSAND "
            Else
                scnd = "y" & Left(frth, 1)
                frth = "x" & Right(frth, 1)
                NumToChr(scnd)
                dumy4 = dumy4 & SecondString
                NumToChr(frth)
                dumy4 = dumy4 & " " & FirstString & " THOUSAND "
            End If
            num = Right(num, 3)
            chk = Len(LTrim(Str(Val(num))))
            num = LTrim(Str(Val(num)))
        End If
        ' for hundred
        If chk = 3 Then
            ' The hundreds part is always one digit, so it needs no tens-and-units split.
            frth = Left(num, 1)
            frth = "x" & LTrim(Str(Val(frth)))
            NumToChr(frth)
            dumy4 = dumy4 & FirstString & " HUNDRED "
            num = Right(num, 2)
            chk = Len(LTrim(Str(Val(num))))
            num = LTrim(Str(Val(num)))
        End If
        '  for ones tens
        If chk = 2 Or chk = 1 Then
            ' Both branches take the whole remainder; the below-21 test that follows decides
            ' between one word and a tens-plus-units pair.
            If chk = 2 Then
                frth = num
            Else
                frth = num
            End If
            If Val(frth) < 21 Then
                frth = "x" & LTrim(Str(Val(frth)))
                NumToChr(frth)
                dumy4 = dumy4 & FirstString
            Else
                scnd = "y" & Left(frth, 1)
                frth = "x" & Right(frth, 1)
                NumToChr(scnd)
                dumy4 = dumy4 & SecondString
                NumToChr(frth)
                dumy4 = dumy4 & " " & FirstString
            End If
        End If
        'for Paise
        If tried <> 0 Then
            ' Paise follow the same below-21 and tens-plus-units rule; zero paise add nothing.
            tried = Format(tried, "0")

            If Val(tried) < 21 Then
                frth = "x" & LTrim(Str(Val(tried)))
                NumToChr(frth)

                dumy4 = dumy4 & " AND PAISE " & FirstString

            Else

                scnd = "y" & Left(tried, 1)
                frth = "x" & Right(tried, 1)
                NumToChr(scnd)
                dumy4 = dumy4 & " AND PAISE " & SecondString & " "
                NumToChr(frth)
                dumy4 = dumy4 & FirstString

            End If
            dumy4 = dumy4 & dumy5

        End If
        ' The prefix and suffix are added even when the digits give no words, so an amount of 0
        ' yields RUPEES and ONLY with nothing between.
        AcptAmt = "RUPEES " & dumy4 & " ONLY"
        Return AcptAmt
    End Function
    ''' <summary>
    ''' Looks up a tagged code. x0 to x20 set FirstString to the word for that number, with x0
    ''' giving an empty string, and y2 to y9 set SecondString to the tens word. Both globals are
    ''' reset on every call, so a caller must read FirstString right after an x call and
    ''' SecondString right after a y call. An unknown code leaves both empty, and the function
    ''' returns SecondString.
    ''' </summary>
    Public Function NumToChr(ByVal DispAmt As String)

        Dim aa, bb, cc, dd, ee, ff, gg, HH, ii, jj, Kk, ll As String
        Dim mm, nn, oo, pp, qq, rr, ss, tt, uu, vv As String
        Dim ww, xx, yy, zz, aaa, bbb, ccc As String
        Dim FirstDisp As String = ""
        Dim SecondDisp As String = ""

        aa = ""
        bb = "ONE"
        cc = "TWO"
        dd = "THREE"
        ee = "FOUR"
        ff = "FIVE"
        gg = "SIX"
        HH = "SEVEN"
        ii = "EIGHT"
        jj = "NINE"
        Kk = "TEN"
        ll = "ELEVEN"
        mm = "TWELVE"
        nn = "THIRTEEN"
        oo = "FOURTEEN"
        pp = "FIFTEEN"
        qq = "SIXTEEN"
        rr = "SEVENTEEN"
        ss = "EIGHTEEN"
        tt = "NINETEEN"
        uu = "TWENTY"
        vv = "TWENTY"
        ww = "THIRTY"
        xx = "FORTY"
        yy = "FIFTY"
        zz = "SIXTY"
        aaa = "SEVENTY"
        bbb = "EIGHTY"
        ccc = "NINETY"
        If DispAmt = "x0" Then
            FirstDisp = aa

        ElseIf DispAmt = "x1" Then
            FirstDisp = bb
        ElseIf DispAmt = "x2" Then
            FirstDisp = cc

        ElseIf DispAmt = "x3" Then
            FirstDisp = dd
        ElseIf DispAmt = "x4" Then
            FirstDisp = ee

        ElseIf DispAmt = "x5" Then
            FirstDisp = ff

        ElseIf DispAmt = "x6" Then
            FirstDisp = gg

        ElseIf DispAmt = "x7" Then
            FirstDisp = HH

        ElseIf DispAmt = "x8" Then
            FirstDisp = ii

        ElseIf DispAmt = "x9" Then
            FirstDisp = jj

        ElseIf DispAmt = "x10" Then
            FirstDisp = Kk

        ElseIf DispAmt = "x11" Then
            FirstDisp = ll

        ElseIf DispAmt = "x12" Then
            FirstDisp = mm

        ElseIf DispAmt = "x13" Then
            FirstDisp = nn

        ElseIf DispAmt = "x14" Then
            FirstDisp = oo

        ElseIf DispAmt = "x15" Then
            FirstDisp = pp

        ElseIf DispAmt = "x16" Then
            FirstDisp = qq

        ElseIf DispAmt = "x17" Then
            FirstDisp = rr

        ElseIf DispAmt = "x18" Then
            FirstDisp = ss

        ElseIf DispAmt = "x19" Then
            FirstDisp = tt

        ElseIf DispAmt = "x20" Then
            FirstDisp = uu


        End If
        FirstString = FirstDisp

        If DispAmt = "y2" Then
            SecondDisp = vv

        ElseIf DispAmt = "y3" Then
            SecondDisp = ww
        ElseIf DispAmt = "y4" Then
            SecondDisp = xx
        ElseIf DispAmt = "y5" Then
            SecondDisp = yy

        ElseIf DispAmt = "y6" Then
            SecondDisp = zz

        ElseIf DispAmt = "y7" Then
            SecondDisp = aaa

        ElseIf DispAmt = "y8" Then
            SecondDisp = bbb

        ElseIf DispAmt = "y9" Then
            SecondDisp = ccc

        End If
        SecondString = SecondDisp
        Return SecondString

    End Function

    ''' <summary>
    ''' Maps 1 to Sunday through 7 to Saturday, the numbering Weekday uses with its default first
    ''' day; any other number gives an empty string.
    ''' </summary>
    Public Function StringDay(ByVal DayNo As Integer) As String
        StringDay = ""
        Select Case DayNo
            Case 1
                StringDay = "Sunday"
            Case 2
                StringDay = "Monday"
            Case 3
                StringDay = "Tuesday"
            Case 4
                StringDay = "Wednesday"
            Case 5
                StringDay = "Thursday"
            Case 6
                StringDay = "Friday"
            Case 7
                StringDay = "Saturday"
        End Select
    End Function
    ''' <summary>
    ''' The inverse of StringDay; a name outside the seven leaves the result at 0.
    ''' </summary>
    Public Function NumricDay(ByVal DayName As String) As Integer
        If DayName = "Sunday" Then
            NumricDay = 1
        ElseIf DayName = "Monday" Then
            NumricDay = 2
        ElseIf DayName = "Tuesday" Then
            NumricDay = 3
        ElseIf DayName = "Wednesday" Then
            NumricDay = 4
        ElseIf DayName = "Thursday" Then
            NumricDay = 5
        ElseIf DayName = "Friday" Then
            NumricDay = 6
        ElseIf DayName = "Saturday" Then
            NumricDay = 7
        End If
    End Function
    ''' <summary>
    ''' Returns the English month name and also sets MounthNumVal to the month's place in an
    ''' April-to-March year (April 1, December 9, March 12). Numbers outside 1 to 12 give an empty
    ''' string and leave MounthNumVal as it was.
    ''' </summary>
    Public Function ReturnMonthName(ByVal monthNo As Integer) As String
        ReturnMonthName = ""
        Select Case monthNo
            Case 1
                ReturnMonthName = "January"
                MounthNumVal = 10
            Case 2
                ReturnMonthName = "February"
                MounthNumVal = 11
            Case 3
                ReturnMonthName = "March"
                MounthNumVal = 12
            Case 4
                ReturnMonthName = "April"
                MounthNumVal = 1
            Case 5
                ReturnMonthName = "May"
                MounthNumVal = 2
            Case 6
                ReturnMonthName = "June"
                MounthNumVal = 3
            Case 7
                ReturnMonthName = "July"
                MounthNumVal = 4
            Case 8
                ReturnMonthName = "August"
                MounthNumVal = 5
            Case 9
                ReturnMonthName = "September"
                MounthNumVal = 6
            Case 10
                ReturnMonthName = "October"
                MounthNumVal = 7
            Case 11
                ReturnMonthName = "November"
                MounthNumVal = 8
            Case 12
                ReturnMonthName = "December"
                MounthNumVal = 9
        End Select
    End Function

    ''' <summary>
    ''' Turns a date typed in short form into full text, writing it to ReturnDate and a
    ''' day/month/year copy to xValidDate. Slashes are first turned into dots, so 12/3/24 and
    ''' 12.3.24 are treated alike. Text that IsDate rejects is completed from the current month and
    ''' year, and text it accepts is reordered for the system format. Any exception is swallowed,
    ''' possibly leaving both outputs from an earlier call.
    ''' </summary>
    Public Sub ConvertDate(ByVal PassDate As String)
        Dim LenDate As Integer
        Dim x1 As Date
        Dim xday As String
        Dim xmon As String
        Dim xdat As String = Replace(PassDate, "/", ".")
        x1 = DateValue(Now)
        Dim xArrd As String
        Dim xpos As Integer
        Dim oDay, oMon, oYr, oDate As String
        Dim iPos As Integer
        ' The current month and year, padded to two and four digits, fill in whatever parts the
        ' user leaves out.
        Dim xmonth As String = Month(x1)
        xmonth = xmonth.PadLeft(2, "0")
        Dim xyear As String = Year(x1)
        LenDate = Len(xdat)
        If LenDate = 10 Then
            oDay = Mid(xdat, 1, 2)
            oMon = Mid(xdat, 4, 2)
            oYr = Mid(xdat, 7, 4)
            oDate = oDay & "/" & oMon & "/" & oYr
        End If
        '
        ' The following code checks if date was entered in the proper date format.
        '
        Try
            If Not IsDate(xdat) Then
                xpos = xdat.LastIndexOf(".")
                ' With no dot at all, the whole entry is the day, so 5 becomes 05 with today's
                ' month and year.
                If xpos <= 0 Then
                    xday = PassDate                  ' i.e. only one digit passed.
                    xday = xday.PadLeft(2, "0")
                    PassDate = xday & "/" & xmonth & "/" & xyear
                Else
                    ' Entries of at most three characters with the dot second or third, such as
                    ' 12. or 5.3, keep only the day; the month comes from today.
                    If (xpos = 1 Or xpos = 2) And LenDate <= 3 Then
                        xday = Left(xdat, xpos) ' First value before the first dot
                        xday = xday.PadLeft(2, "0")
                        PassDate = xday & "/" & xmonth & "/" & xyear
                    End If

                    ' Longer day-and-month entries take the month after the dot: 5.11 gives 05/11
                    ' and 12.3 gives 12/03, both with the current year.
                    If (xpos = 1 Or xpos = 2) And LenDate > 3 Then
                        xday = Left(xdat, xpos) ' First value before the first dot
                        xday = xday.PadLeft(2, "0")
                        xmon = Mid(xdat, xpos + 2, 2) ' Second value after the first dot
                        xmon = xmon.PadLeft(2, "0")
                        PassDate = xday & "/" & xmon & "/" & xyear
                    End If

                    ' With the last dot at index 4, the trailing two digits stay as a two-digit
                    ' year. A dot found inside the two-character day or month slice shortens that
                    ' part to one digit, so 12.3.24 gives 12/03/24.
                    If xpos = 4 Then
                        xday = Mid(xdat, 1, 2)
                        ' Check if the day is valid two digit.
                        iPos = xday.LastIndexOf(".")
                        If iPos > 0 Then
                            xday = Mid(xdat, 1, 1)
                        End If

                        xmon = Mid(xdat, 4, 2)

                        iPos = xmon.LastIndexOf(".")
                        If iPos > 0 Then
                            xmon = Mid(xdat, 4, 1)
                        End If

                        xday = xday.PadLeft(2, "0")
                        xmon = xmon.PadLeft(2, "0")
                        xArrd = Microsoft.VisualBasic.Right(xdat, 2)
                        PassDate = xday & "/" & xmon & "/" & xArrd

                    End If

                    ' With the last dot at index 5, as in 12.11.24, the two trailing digits become
                    ' a 20xx year, giving 12/11/2024; a year of 00 falls back to the current year.
                    If xpos = 5 Then
                        xday = Mid(xdat, 1, 2)
                        xmon = Mid(xdat, 4, 2)
                        xArrd = Microsoft.VisualBasic.Right(xdat, 2)
                        xday = xday.PadLeft(2, "0")
                        xmon = xmon.PadLeft(2, "0")

                        If xArrd > 0 Then
                            PassDate = xday & "/" & xmon & "/20" & xArrd ' For year 2000
                        Else
                            PassDate = xday & "/" & xmon & "/" & xyear ' For current year
                        End If

                    End If
                End If
            Else
                ' An entry that IsDate accepts is normalised to MM/dd/yyyy first, then reordered.
                ' Month-first systems (A) keep that order, and day-first systems swap to
                ' dd/MM/yyyy, so PassDate follows the system's reading order.
                ReturnDate = Format(DateValue(PassDate), "MM/dd/yyyy")
                If SysDateFormate = "A" Then
                    xday = Mid(ReturnDate, 1, 2)
                    xmon = Mid(ReturnDate, 4, 2)
                    xArrd = Mid(ReturnDate, 7, 4)
                    xday = xday.PadLeft(2, "0")
                    xmon = xmon.PadLeft(2, "0")
                Else
                    xday = Mid(ReturnDate, 4, 2)
                    xmon = Mid(ReturnDate, 1, 2)
                    xArrd = Mid(ReturnDate, 7, 4)
                    xday = xday.PadLeft(2, "0")
                    xmon = xmon.PadLeft(2, "0")
                End If
                PassDate = xday & "/" & xmon & "/" & xArrd
            End If
            ' For the final copy, the parts are pulled back out in the system order and joined day
            ' first, so xValidDate reads day/month/year for text that was in system order.
            ReturnDate = PassDate
            If SysDateFormate = "A" Then
                oDay = Mid(ReturnDate, 4, 2)
                oMon = Mid(ReturnDate, 1, 2)
                oYr = Mid(ReturnDate, 7, 4)
                xday = oDay.PadLeft(2, "0")
                xmon = oMon.PadLeft(2, "0")
            Else
                oDay = Mid(ReturnDate, 1, 2)
                oMon = Mid(ReturnDate, 4, 2)
                oYr = Mid(ReturnDate, 7, 4)
                xday = oDay.PadLeft(2, "0")
                xmon = oMon.PadLeft(2, "0")
            End If
            xValidDate = oDay & "/" & oMon & "/" & oYr
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Empties every text box passed in and returns True; passing none does nothing.
    ''' </summary>
    Public Function ClearTextbox(ByVal ParamArray Tx() As TextBox)
        Dim TxBox As TextBox
        For Each TxBox In Tx
            TxBox.Clear()
        Next
        Return True
    End Function

    ''' <summary>
    ''' Counts the commas in a fixed test string and shows the count, which is always 6.
    ''' </summary>
    Public Sub count()
        Dim teststring As String = ",,,,,,"
        Dim freq As Integer = 0
        For Each mychar As Char In teststring
            If mychar = "," Then freq += 1
        Next
        MsgBox(freq)
    End Sub

    ''' <summary>
    ''' Adds digit values (1 to 9) and letter positions (A or a = 1 up to Z = 26) across the text;
    ''' every other character, 0 included, adds nothing. Text shorter than 16 characters returns
    ''' Nothing and leaves CodeStringTotal untouched. For example, ABCD1234EFGH5678 gives 10 + 10 +
    ''' 26 + 26 = 72, which is stored in CodeStringTotal and returned.
    ''' </summary>
    Public Function CountStringValue(ByVal PassString As String)
        Dim CodeTotal As Integer = 0
        Dim xPos As Integer = 0
        Dim xLen As Integer = Len(PassString)
        Dim xDisp As String = ""
        If xLen < 16 Then
            Exit Function
        End If
        For xPos = 1 To xLen
            xDisp = UCase$(Mid$(PassString, xPos, 1))
            Select Case xDisp
                Case "1"
                    CodeTotal = CodeTotal + 1
                Case "2"
                    CodeTotal = CodeTotal + 2
                Case "3"
                    CodeTotal = CodeTotal + 3
                Case "4"
                    CodeTotal = CodeTotal + 4
                Case "5"
                    CodeTotal = CodeTotal + 5
                Case "6"
                    CodeTotal = CodeTotal + 6
                Case "7"
                    CodeTotal = CodeTotal + 7
                Case "8"
                    CodeTotal = CodeTotal + 8
                Case "9"
                    CodeTotal = CodeTotal + 9
                Case "A"
                    CodeTotal = CodeTotal + 1
                Case "B"
                    CodeTotal = CodeTotal + 2
                Case "C"
                    CodeTotal = CodeTotal + 3
                Case "D"
                    CodeTotal = CodeTotal + 4
                Case "E"
                    CodeTotal = CodeTotal + 5
                Case "F"
                    CodeTotal = CodeTotal + 6
                Case "G"
                    CodeTotal = CodeTotal + 7
                Case "H"
                    CodeTotal = CodeTotal + 8
                Case "I"
                    CodeTotal = CodeTotal + 9
                Case "J"
                    CodeTotal = CodeTotal + 10
                Case "K"
                    CodeTotal = CodeTotal + 11
                Case "L"
                    CodeTotal = CodeTotal + 12
                Case "M"
                    CodeTotal = CodeTotal + 13
                Case "N"
                    CodeTotal = CodeTotal + 14
                Case "O"
                    CodeTotal = CodeTotal + 15
                Case "P"
                    CodeTotal = CodeTotal + 16
                Case "Q"
                    CodeTotal = CodeTotal + 17
                Case "R"
                    CodeTotal = CodeTotal + 18
                Case "S"
                    CodeTotal = CodeTotal + 19
                Case "T"
                    CodeTotal = CodeTotal + 20
                Case "U"
                    CodeTotal = CodeTotal + 21
                Case "V"
                    CodeTotal = CodeTotal + 22
                Case "W"
                    CodeTotal = CodeTotal + 23
                Case "X"
                    CodeTotal = CodeTotal + 24
                Case "Y"
                    CodeTotal = CodeTotal + 25
                Case "Z"
                    CodeTotal = CodeTotal + 26
            End Select

        Next xPos
        CodeStringTotal = CodeTotal
        CountStringValue = CodeTotal
    End Function

    ''' <summary>
    ''' Converts the text to ASCII, where any character outside ASCII becomes a question mark, and
    ''' writes both forms to the console and to a message box. The function result is the text True,
    ''' not the converted string.
    ''' </summary>
    Public Function encode(ByVal originalStr As String) As String
        Dim xLen As Integer = Len(originalStr)
        Dim strReturn As String = ""

        ' Create two different encodings.
        Dim ascii As Encoding = Encoding.ASCII
        Dim unicode As Encoding = Encoding.Unicode

        ' Convert the string into a byte array.
        Dim unicodeBytes As Byte() = unicode.GetBytes(originalStr)

        ' Perform the conversion from one encoding to the other.
        Dim asciiBytes As Byte() = Encoding.Convert(unicode, ascii, unicodeBytes)

        ' Convert the new byte[] into a char[] and then into a string.
        Dim asciiChars As Char() = New [Char](ascii.GetCharCount(asciiBytes, 0, asciiBytes.Length) + 0) {}
        ascii.GetChars(asciiBytes, 0, asciiBytes.Length, asciiChars, 0)
        Dim asciiString As New [String](asciiChars)

        ' Display the strings created before and after the conversion.
        Console.WriteLine("Original string: {0}", originalStr)
        Console.WriteLine("Ascii converted string: {0}", asciiString)


        ' Convert the string into a byte[].
        Dim asciiBytes2 As Byte() = Encoding.ASCII.GetBytes(originalStr)

        MsgBox(originalStr & "  " & asciiString)
        Return True
    End Function
    Public Function decode(ByVal decodedStr As String) As String
        Dim xLen As Integer = Len(decodedStr)
        Dim xPos As Integer
        decode = ""
        For xPos = 1 To xLen
            decode = decode + Asc(Mid(decodedStr, xPos, 1)) - 5
        Next
    End Function
    ''' <summary>
    ''' ASCII only: characters outside it come out as the byte for a question mark.
    ''' </summary>
    Public Function ConvertStringToByte(ByVal original As String) As Byte()
        Dim converter As New System.Text.ASCIIEncoding()
        Return converter.GetBytes(original.ToCharArray)
    End Function

    ''' <summary>
    ''' Bytes above 127 decode to question marks under ASCII.
    ''' </summary>
    Public Function ConvertByteToString(ByVal bytearr() As Byte) As String
        Dim converter As New System.Text.ASCIIEncoding()
        Return New String(converter.GetChars(bytearr))
    End Function

    ''' <summary>
    ''' Reports Visible, so a form that is loaded but hidden counts as not open.
    ''' </summary>
    Public Function FormOpen(ByRef thisForm As Form) As Boolean
        ' ------------------------------------------------------------
        ' Procedure   : FormOpen
        ' Purpose     : Does form exist?  If so, HasBeenLoad
        ' Inputs      : thisForm = form object, e.g. Form2 (no qoutes)
        ' Comments    : Returns boolean
        ' ------------------------------------------------------------
        FormOpen = thisForm.Visible()
    End Function

    Private Sub PrintFile(ByVal PrinterName As String, ByVal FileName As String)
        ' Send a disk file to a printer.
        ' Use: PrintFile("Pdfcre~1", "C:\1998.exe")
        RawPrinterHelper.SendFileToPrinter(PrinterName, FileName)
    End Sub

    Private Sub PrintString(ByVal PrinterName As String, ByVal StringName As String)
        ' Send a character string to a printer.
        ' Use: PrintString("Pdfcre~1", "AHELLO WORLD12345")
        RawPrinterHelper.SendStringToPrinter(PrinterName, StringName)
    End Sub

    Public Function DoesTableExist(ByVal tblName As String) As Boolean
        ' -----------------------------------------------------------
        ' Procedure   : DoesTableExist
        ' Purpose     : Does table exist within this connection?
        ' Check                      Variable     Description
        ' * Required    tblName      Table name as a string
        ' Returns     : Boolean
        ' Comments    : Use this script before trying to delete a
        '               table or creating a table.
        ' -----------------------------------------------------------
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' In the OleDb Tables schema the four restriction slots are catalog, schema, table name
        ' and table type, so slot 2 filters by name and leaves the type open. CurrConn is left
        ' open afterwards.
        Dim Restrict(3) As String
        ' The only restriction we have is the table name. 
        ' You can restrict by others.  See DB Doc. for Tables.
        Restrict(2) = tblName
        ' Returns rows of schema data.  One row represents 
        ' one table or view object.
        Dim dt As DataTable = CurrConn.GetSchema("Tables", Restrict)
        If dt.Rows.Count = 0 Then
            DoesTableExist = False
        Else
            DoesTableExist = True
        End If
    End Function
    ''' <summary>
    ''' Recomputes an item's stock from its transactions and writes it to Item_Mas, in one
    ''' transaction on a fresh connection built from CurrString. For quantity, weight and pure
    ''' weight, the balance is receipts minus issues over rows that are not cancelled for the
    ''' current company, rounded to 4 places. Receipts of 120 and issues of 45.5 store 74.5.
    ''' </summary>
    Public Sub CorrectItemBalance(ByVal xItemCode As String)
        Dim CorrCmd As New OleDbCommand
        Dim CorrConn As New OleDbConnection
        Dim dOpQty As Double
        Dim dPurQty As Double
        Dim CorrTrans As OleDbTransaction
        Dim dBalQty As Double
        Dim dOpWt As Double
        Dim dIssWt As Double
        Dim dBalWt As Double
        Dim dOpPWt As Double
        Dim dIssPWt As Double
        Dim dBalPWt As Double

        CBal = "BAL" & CompCode
        CorrConn.ConnectionString = CurrString
        CorrConn.Open()
        CorrTrans = CorrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CorrCmd.Connection = CorrConn
        CorrCmd.Transaction = CorrTrans
        ' The single @ItemCode parameter stays on the command for every query and the update, each
        ' of which has exactly one ? placeholder.
        CorrCmd.Parameters.AddWithValue("@ItemCode", If(xItemCode, ""))

        Try
            ' When no rows match, SUM returns DBNull, the conversion to Double throws, and the
            ' catch turns it into 0; any other query error is treated the same way.
            Try
                CorrCmd.CommandText = "Select Sum (Tr_Qrec) From Item_Trn Where Itm_Code=? And Tr_Canc<>'Y' And Company_code='" & CompCode & "'"
                CorrCmd.CommandType = CommandType.Text
                dOpQty = CorrCmd.ExecuteScalar    ' Opening Qty 
            Catch ex As Exception
                dOpQty = 0
            End Try
            Try
                CorrCmd.CommandText = "Select Sum (Tr_Qiss) From Item_Trn Where Itm_Code=? And Tr_Canc<>'Y' And Company_code='" & CompCode & "'"
                CorrCmd.CommandType = CommandType.Text
                dPurQty = CorrCmd.ExecuteScalar
            Catch ex As Exception
                dPurQty = 0
            End Try


            Try
                CorrCmd.CommandText = "Select Sum (Tr_Wrec) From Item_Trn Where Itm_Code=? And Tr_Canc<>'Y' And Company_code='" & CompCode & "'"
                CorrCmd.CommandType = CommandType.Text
                dOpWt = CorrCmd.ExecuteScalar    ' Opening Weight 
            Catch ex As Exception
                dOpWt = 0
            End Try
            Try
                CorrCmd.CommandText = "Select Sum (Tr_Wiss) From Item_Trn Where Itm_Code=? And Tr_Canc<>'Y' And Company_code='" & CompCode & "'"
                CorrCmd.CommandType = CommandType.Text
                dIssWt = CorrCmd.ExecuteScalar
            Catch ex As Exception
                dIssWt = 0
            End Try

            Try
                CorrCmd.CommandText = "Select Sum (Tr_PureWRec) From Item_Trn Where Itm_Code=? And Tr_Canc<>'Y' And Company_code='" & CompCode & "'"
                CorrCmd.CommandType = CommandType.Text
                dOpPWt = CorrCmd.ExecuteScalar    ' Opening Pure Weight 
            Catch ex As Exception
                dOpPWt = 0
            End Try
            Try
                CorrCmd.CommandText = "Select Sum (Tr_PureWIss) From Item_Trn Where Itm_Code=? And Tr_Canc<>'Y' And Company_code='" & CompCode & "'"
                CorrCmd.CommandType = CommandType.Text
                dIssPWt = CorrCmd.ExecuteScalar
            Catch ex As Exception
                dIssPWt = 0
            End Try

            dBalQty = Math.Round(dOpQty - dPurQty, 4)
            dBalWt = Math.Round(dOpWt - dIssWt, 4)
            dBalPWt = Math.Round(dOpPWt - dIssPWt, 4)

            ' The update matches Item_Mas by item code alone, writing the three rounded balances
            ' into the SQL text.
            CorrCmd.CommandText = "UPDATE Item_Mas Set Itm_Qbal=" & dBalQty & ",Itm_WBal=" & dBalWt & ",Itm_PureWt=" & dBalPWt & " Where Itm_Code=? "
            CorrCmd.CommandType = CommandType.Text
            CorrCmd.ExecuteNonQuery()

            ' The reads share this transaction with the update, so under ReadCommitted they see
            ' only committed transaction rows.
            CorrTrans.Commit()
            CorrConn.Close()
        Catch ex As Exception
            ' Only an error from the update or commit reaches here, because each sum above has its
            ' own catch.
            CorrTrans.Rollback()
            CorrConn.Close()
        End Try
    End Sub
    '    ************************************** Correct Selected Ledger Balance ******************************

    Public Sub CorrectLedgerBalance(ByVal xLedgerCode As String)
        '        Call to correct ledger member details(Group Code etc).
        Dim CorrCmd As New OleDbCommand
        ' Rebuilds one ledger's totals and closing balance from Ledger_Trn, then shifts its
        ' group's totals by the change, all in one transaction on a fresh connection built from
        ' CurrString.
        Dim CorrConn As New OleDbConnection
        Dim CorrTrans As OleDbTransaction
        Dim CorrDr As OleDbDataReader
        Dim dPrAmtCr, dPrAmtDr As Double
        Dim dClosingBal As Double = 0
        Dim dPrDrAmount, dPrCrAmount As Double
        Dim Xvchno As String = "  "
        dPrCrAmount = 0
        dPrDrAmount = 0
        Dim dGrpDr As Double
        Dim dGrpCr As Double = 0
        dGrpDr = 0

        CorrConn.ConnectionString = CurrString
        CorrConn.Open()
        CorrTrans = CorrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CorrCmd.Connection = CorrConn
        CorrCmd.Transaction = CorrTrans
        ' This code parameter serves the Party_Mas read and both Ledger_Trn sums; it is swapped
        ' for @GroupCode before the group queries.
        CorrCmd.Parameters.AddWithValue("@LedgerCode", If(xLedgerCode, ""))

        Dim xOpDrAmount, xOpCrAmount, dOldCrAmount, dOldDrAmount As Double
        Try
            ' Get opening balance from Party_mas.
            CorrCmd.CommandText = "SELECT * FROM Party_Mas WHERE Pr_Code=?"
            CorrCmd.CommandType = CommandType.Text
            CorrDr = CorrCmd.ExecuteReader()
            If CorrDr.HasRows Then
                CorrDr.Read()
                ' Opening amounts and the previous closing amounts default to 0 when null; the
                ' group totals are corrected by the previous closing amounts.
                xOpDrAmount = IIf(Not IsDBNull(CorrDr("Pr_ObalDr")), CorrDr("Pr_ObalDr"), 0)
                xOpCrAmount = IIf(Not IsDBNull(CorrDr("Pr_ObalCr")), CorrDr("Pr_ObalCr"), 0)
                dOldDrAmount = IIf(Not IsDBNull(CorrDr("Pr_CAmtDr")), CorrDr("Pr_CAmtDr"), 0)
                dOldCrAmount = IIf(Not IsDBNull(CorrDr("Pr_CAmtCr")), CorrDr("Pr_CAmtCr"), 0)
                ' A ledger with no parent is its own parent.
                If CorrDr("Pr_Under").ToString = "" Then
                    PaPaLedger = xLedgerCode
                Else
                    PaPaLedger = CorrDr("Pr_Under").ToString
                End If

                '               PaPaLedger = Papa ledger of the party.
                GroupCode = CorrDr("Grp_Code") 'get group code
                ' Reading Grp_Code just above fails on a null, since DBNull does not convert to
                ' String, and the catch then rolls everything back.
                CorrDr.Close()

                ' Get total of debit balance from Ledger_Trn.
                Try
                    CorrCmd.CommandText = "Select Sum (Ld_AmtDr) From Ledger_Trn Where Pr_Code=? And Company_code='" & CompCode & "'"
                    CorrCmd.CommandType = CommandType.Text
                    ' For a ledger with no transactions, the DBNull sum becomes 0 through the
                    ' catch.
                    dPrAmtDr = CorrCmd.ExecuteScalar
                Catch ex As Exception
                    dPrAmtDr = 0
                End Try

                ' Get total of credit entries from Ledger_Trn.
                Try
                    CorrCmd.CommandText = "Select Sum (Ld_AmtCr) From Ledger_Trn Where Pr_Code=? And Company_code='" & CompCode & "'"
                    CorrCmd.CommandType = CommandType.Text
                    dPrAmtCr = CorrCmd.ExecuteScalar
                Catch ex As Exception
                    dPrAmtCr = 0
                End Try

                ' Add deb/cre balance with previous period closing balance to achive new closing balance. 
                dPrDrAmount = xOpDrAmount + dPrAmtDr
                dPrCrAmount = xOpCrAmount + dPrAmtCr
                ' The net decides the side, so only one of the two closing amounts is non-zero.
                ' For example, an opening debit of 1000, debits of 5000 and credits of 7500 give
                ' -1500, stored as credit 1500 and debit 0.
                dClosingBal = dPrDrAmount - dPrCrAmount

                If dClosingBal >= 0 Then
                    dPrDrAmount = dClosingBal
                    dPrCrAmount = 0
                Else
                    dPrDrAmount = 0
                    dPrCrAmount = -dClosingBal
                End If
                CorrDr.Close()
                ' PartyCBAL keeps the signed figure, negative for credit.
                PartyCBAL = dClosingBal

                ' Pr_AmtDr and Pr_AmtCr receive the raw transaction totals, while Pr_CAmtDr and
                ' Pr_CAmtCr receive the one-sided closing balance.
                CorrCmd.CommandText = "UPDATE Party_Mas SET Pr_AmtDr=" & dPrAmtDr & ",Pr_AmtCr=" & dPrAmtCr & ",Pr_CAmtDr=" & dPrDrAmount & ",Pr_CAmtCr=" & dPrCrAmount & " WHERE Pr_Code=?"
                CorrCmd.CommandType = CommandType.Text
                CorrCmd.ExecuteNonQuery()
            End If
            If Not CorrDr.IsClosed Then CorrDr.Close()

            ' This Section updated Group balance (Debit and Credit Amount)
            CorrCmd.Parameters.Clear()
            ' Clearing first matters because OleDb binds by position: a leftover ledger-code
            ' parameter would otherwise be bound to the group query's ? instead.
            CorrCmd.Parameters.AddWithValue("@GroupCode", If(GroupCode, ""))
            CorrCmd.CommandText = "SELECT * FROM Group_Mas WHERE Grp_Code=?"
            CorrCmd.CommandType = CommandType.Text
            CorrDr = CorrCmd.ExecuteReader()
            If CorrDr.HasRows Then
                CorrDr.Read()
                dGrpCr = IIf(Not IsDBNull(CorrDr("Grp_Cr")), CorrDr("Grp_Cr"), 0)
                dGrpDr = IIf(Not IsDBNull(CorrDr("Grp_Dr")), CorrDr("Grp_Dr"), 0)
            End If
            If Not CorrDr.IsClosed Then CorrDr.Close()
            ' The group total moves by the difference between the ledger's new and old closing
            ' amounts rather than being summed afresh, so a group credit of 20000 with an old
            ' ledger credit of 1000 and a new one of 1500 becomes 20500. When the ledger row is
            ' missing, both amounts stay 0 and GroupCode is whatever the last call left, so that
            ' group is rewritten unchanged.
            dGrpCr = dGrpCr - dOldCrAmount + dPrCrAmount
            dGrpDr = dGrpDr - dOldDrAmount + dPrDrAmount

            CorrCmd.CommandText = "UPDATE Group_Mas SET Grp_Cr=" & dGrpCr & ",Grp_Dr=" & dGrpDr & " WHERE Grp_Code=?"
            CorrCmd.CommandType = CommandType.Text
            CorrCmd.ExecuteNonQuery()

            CorrTrans.Commit()
            CorrConn.Close()
        Catch ex As Exception
            CorrTrans.Rollback()
            CorrConn.Close()
        End Try
    End Sub


    '    ************************************** Calculate Recocield Ledger Balance ******************************

    Public Sub GetRecoBankBalance(ByVal xLedgerCode As String)
        '        Calculates the reconciled balance of the ledger.
        Dim CorrCmd As New OleDbCommand
        ' Computes a ledger's reconciled balance: its opening balances plus only the Ledger_Trn
        ' rows marked Ld_Bounce = R, netted as in CorrectLedgerBalance. The result goes to RecoBal
        ' and RecobalType and nothing is written; the transaction only wraps the reads. A missing
        ' ledger leaves both fields as they were.
        Dim CorrConn As New OleDbConnection
        Dim CorrTrans As OleDbTransaction
        Dim CorrDr As OleDbDataReader
        Dim dPrAmtCr, dPrAmtDr As Double
        Dim dClosingBal As Double = 0
        Dim dPrDrAmount, dPrCrAmount As Double
        Dim Xvchno As String = "  "
        dPrCrAmount = 0
        dPrDrAmount = 0
        Dim xOpDrAmount, xOpCrAmount As Double
        Dim dGrpDr As Double
        Dim dGrpCr As Double = 0
        dGrpDr = 0

        CorrConn.ConnectionString = CurrString
        CorrConn.Open()
        CorrTrans = CorrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CorrCmd.Connection = CorrConn
        CorrCmd.Transaction = CorrTrans
        CorrCmd.Parameters.AddWithValue("@LedgerCode", If(xLedgerCode, ""))

        Try
            ' Get opening balance from Party_mas.
            CorrCmd.CommandText = "SELECT * FROM Party_Mas WHERE Pr_Code=?"
            CorrCmd.CommandType = CommandType.Text
            CorrDr = CorrCmd.ExecuteReader()
            If CorrDr.HasRows Then
                CorrDr.Read()
                xOpDrAmount = IIf(Not IsDBNull(CorrDr("Pr_ObalDr")), CorrDr("Pr_ObalDr"), 0)
                xOpCrAmount = IIf(Not IsDBNull(CorrDr("Pr_ObalCr")), CorrDr("Pr_ObalCr"), 0)
                If CorrDr("Pr_Under").ToString = "" Then
                    PaPaLedger = xLedgerCode
                Else
                    PaPaLedger = CorrDr("Pr_Under").ToString
                End If

                '               PaPaLedger = Papa ledger of the party.
                GroupCode = CorrDr("Grp_Code") 'get group code
                CorrDr.Close()

                ' Get total of debit balance from Ledger_Trn.
                Try
                    CorrCmd.CommandText = "Select Sum (Ld_AmtDr) From Ledger_Trn Where Pr_Code=? And Company_code='" & CompCode & "' And Ld_Bounce='R'"
                    CorrCmd.CommandType = CommandType.Text
                    dPrAmtDr = CorrCmd.ExecuteScalar
                Catch ex As Exception
                    dPrAmtDr = 0
                End Try

                ' Get total of credit entries from Ledger_Trn.
                Try
                    CorrCmd.CommandText = "Select Sum (Ld_AmtCr) From Ledger_Trn Where Pr_Code=? And Company_code='" & CompCode & "' And Ld_Bounce='R'"
                    CorrCmd.CommandType = CommandType.Text
                    dPrAmtCr = CorrCmd.ExecuteScalar
                Catch ex As Exception
                    dPrAmtCr = 0
                End Try

                ' Add deb/cre balance with previous period closing balance to achive new closing balance. 
                dPrDrAmount = xOpDrAmount + dPrAmtDr
                dPrCrAmount = xOpCrAmount + dPrAmtCr
                dClosingBal = dPrDrAmount - dPrCrAmount

                ' A net debit of 2500 gives RecoBal 2500 and Dr, and a net of -400 gives 400 and
                ' Cr; a zero net counts as Dr.
                If dClosingBal >= 0 Then
                    dPrDrAmount = dClosingBal
                    dPrCrAmount = 0
                    RecobalType = "Dr"
                    RecoBal = dPrDrAmount
                Else
                    dPrDrAmount = 0
                    dPrCrAmount = -dClosingBal
                    RecobalType = "Cr"
                    RecoBal = dPrCrAmount
                End If
                CorrDr.Close()
            End If
            If Not CorrDr.IsClosed Then CorrDr.Close()
            CorrTrans.Commit()
            CorrConn.Close()
        Catch ex As Exception
            CorrTrans.Rollback()
            CorrConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns the folder of the running assembly with its trailing backslash kept, since Mid
    ''' copies up to and including the last one.
    ''' </summary>
    Public Function GetCurrentPath() As String
        Dim sPath As String
        sPath = System.Reflection.Assembly.GetExecutingAssembly.Location
        Dim nPos As Integer = InStrRev(sPath, "\")
        If nPos > 0 Then sPath = Mid(sPath, 1, nPos)
        Return sPath
    End Function

    Public Sub DateTimeEvent()
        Dim days As Integer = DateTime.DaysInMonth(Now.Year, Now.Month)
        Dim nameOfDay As String = Now.ToString("dddd")
        Dim time As String = Now.ToString("hh:mm tt")
        Dim amPm As String = Now.ToString("tt")
        Dim nameOfMonth As String = Now.ToString("MMMM")
    End Sub

    ''' <summary>
    ''' Asks IsDate whether 29 February of the year exists, written month first. The text is read in
    ''' the current culture, so the answer relies on month-first parsing such as
    ''' ChangeSystemDateFormate sets up.
    ''' </summary>
    Public Function IsLeapYear(ByVal intYear As Integer) As Boolean
        If IsDate("2/29/" & CStr(intYear)) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Day 0 of the next month is the last day of this one, and month 13 rolls into January of the
    ''' next year. So (2, 2024) gives 29 February 2024 and (12, 2024) gives 31 December 2024.
    ''' </summary>
    Public Function GetLastDayOfMonth(ByVal intMonth, ByVal intYear) As Date
        Return DateSerial(intYear, intMonth + 1, 0)
    End Function

    ''' <summary>
    ''' Adds newer columns to existing tables on CurrConn, which is opened when closed. Each ALTER
    ''' has its own empty catch, so a column that already exists fails quietly and the rest still
    ''' run, which lets the routine run on every start.
    ''' </summary>
    Public Sub UpdateChangedDatebase()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        ' BankAccountMas_Detail
        Try
            CurrCmd = New OleDbCommand("Alter Table BankAccountMas_Detail Add  LastInttDate Date", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        ' Consolidate_Trn
        Try
            CurrCmd = New OleDbCommand("Alter Table Consolidate_trn Add  Discount Number", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Paramfile Add  SecNo Varchar(15)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            CurrCmd = New OleDbCommand("Alter Table Paramfile Add  InstallDt Date", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            CurrCmd = New OleDbCommand("Alter Table Paramfile Add  WorkUpto Date", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            CurrCmd = New OleDbCommand("Alter Table Paramfile Add  Registered Varchar(5)", CurrConn)
            CurrCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Fills Tempfile through TCn with one row per month of sales figures in lakhs: invoice total,
    ''' its tax, and the total net of tax; the same three for credit notes; the net sale after
    ''' credit notes; the net tax; and a serial number. It needs rFinStart, rFinEnd, FinStart,
    ''' CompCode and CompName from LoadParameters, and TCn already built.
    ''' </summary>
    Public Sub SaleCrn()
        Dim FTDate As Date
        Dim NMonth As Integer
        Dim NYear As Integer
        Dim EYear As Integer

        Dim No1 As Integer = 1

        If TCn.State = ConnectionState.Closed Then TCn.Open()
        ' Old rows are cleared first so that the report sees only this run.
        CurrCmd = New OleDbCommand("Delete from Tempfile", TCn)
        CurrCmd.ExecuteNonQuery()

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        If CompCode <> "000" Then
            CurrCmd = New OleDbCommand("Select * From CONSOLIDATE_TRN Where (Vchrdt BETWEEN " & rFinStart & " And " & rFinEnd & ") And Company_Code='" & CompCode & "' Order by VchrDt", CurrConn)
        Else
            CurrCmd = New OleDbCommand("Select * From CONSOLIDATE_TRN Where (Vchrdt BETWEEN " & rFinStart & " And " & rFinEnd & ") Order by VchrDt", CurrConn)
        End If
        CurrDr = CurrCmd.ExecuteReader
        ' The list runs month by month from the first voucher's month (the year's start when it has
        ' none) up to March of the financial year.
        If CurrDr.Read() Then FTDate = CurrDr("VchrDt") Else FTDate = FinStart
        CurrDr.Close()
        NMonth = Month(FTDate)
        NYear = Year(FTDate)
        ' The loop ends once it reaches April of a year after FinStart's year. For example, a
        ' FinStart in April 2024 and a first voucher in June 2024 give rows from June 2024 to
        ' March 2025, ten in all.
        EYear = Year(FinStart)

        Do
            Dim SaleInvoice As Double = 0
            Dim SaleTax As Double = 0
            Dim CrNote As Double = 0
            Dim CrTax As Double = 0
            Dim MonName As String = ReturnMonthName(NMonth)
            Try
                If CompCode <> "000" Then
                    CurrCmd = New OleDbCommand("SELECT SUM(CN_NET) As Exp1 FROM Consolidate_Trn WHERE Month(Vchrdt)=" & NMonth & " AND Year(Vchrdt)=" & NYear & " AND VType='SALE INVOICE' AND Company_Code='" & CompCode & "'", CurrConn)
                Else
                    CurrCmd = New OleDbCommand("SELECT SUM(CN_NET) As Exp1 FROM Consolidate_Trn WHERE Month(Vchrdt)=" & NMonth & " AND Year(Vchrdt)=" & NYear & " AND VType='SALE INVOICE' ", CurrConn)
                End If
                ' A month with no vouchers makes SUM return DBNull, the conversion fails, and the
                ' catch records 0. Dividing by 100000 expresses the total in lakhs, so 1234567
                ' becomes 12.35.
                SaleInvoice = CurrCmd.ExecuteScalar
                SaleInvoice = Math.Round(SaleInvoice / 100000, 2)
            Catch ex As Exception
                SaleInvoice = 0
            End Try
            Try
                If CompCode <> "000" Then
                    CurrCmd = New OleDbCommand("SELECT SUM(CN_TAX) As Exp1 FROM Consolidate_Trn WHERE Month(Vchrdt)=" & NMonth & " AND Year(Vchrdt)=" & NYear & " AND VType='SALE INVOICE' AND Company_Code='" & CompCode & "'", CurrConn)
                Else
                    CurrCmd = New OleDbCommand("SELECT SUM(CN_TAX) As Exp1 FROM Consolidate_Trn WHERE Month(Vchrdt)=" & NMonth & " AND Year(Vchrdt)=" & NYear & " AND VType='SALE INVOICE' ", CurrConn)
                End If
                SaleTax = CurrCmd.ExecuteScalar
                SaleTax = Math.Round(SaleTax / 100000, 2)
            Catch ex As Exception
                SaleTax = 0
            End Try

            ' Credit Note
            Try
                If CompCode <> "000" Then
                    CurrCmd = New OleDbCommand("SELECT SUM(CN_NET) As Exp1 FROM Consolidate_Trn WHERE Month(Vchrdt)=" & NMonth & " AND Year(Vchrdt)=" & NYear & " AND VType='CREDIT NOTE' AND Company_Code='" & CompCode & "'", CurrConn)
                Else
                    CurrCmd = New OleDbCommand("SELECT SUM(CN_NET) As Exp1 FROM Consolidate_Trn WHERE Month(Vchrdt)=" & NMonth & " AND Year(Vchrdt)=" & NYear & " AND VType='CREDIT NOTE' ", CurrConn)
                End If
                CrNote = CurrCmd.ExecuteScalar
                CrNote = Math.Round(CrNote / 100000, 2)
            Catch ex As Exception
                CrNote = 0
            End Try
            Try
                If CompCode <> "000" Then
                    CurrCmd = New OleDbCommand("SELECT SUM(CN_TAX) As Exp1 FROM Consolidate_Trn WHERE Month(Vchrdt)=" & NMonth & " AND Year(Vchrdt)=" & NYear & " AND VType='CREDIT NOTE' AND Company_Code='" & CompCode & "'", CurrConn)
                Else
                    CurrCmd = New OleDbCommand("SELECT SUM(CN_TAX) As Exp1 FROM Consolidate_Trn WHERE Month(Vchrdt)=" & NMonth & " AND Year(Vchrdt)=" & NYear & " AND VType='CREDIT NOTE' ", CurrConn)
                End If
                CrTax = CurrCmd.ExecuteScalar
                CrTax = Math.Round(CrTax / 100000, 2)
            Catch ex As Exception
                CrTax = 0
            End Try
            ' TN3 is the invoice total less tax, TN6 the credit notes less tax, TN7 is TN3 minus
            ' TN6, TN8 the sale tax less credit-note tax, and TN9 the month's serial. CompName is
            ' inserted as text and relies on its apostrophes already being doubled.
            CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD1,TN1,TN2,TN3,TN4,TN5,TN6,TN7,TN8,TN9) VALUES ('" & CompName & "','" & MonName & "','" & NYear.ToString & "'," & SaleInvoice & "," & SaleTax & "," & SaleInvoice - SaleTax & "," & CrNote & "," & CrTax & "," & CrNote - CrTax & "," & SaleInvoice - SaleTax - (CrNote - CrTax) & "," & SaleTax - CrTax & "," & No1 & ")", TCn)
            CurrCmd.ExecuteNonQuery()
            No1 = No1 + 1
            NMonth = NMonth + 1
            If NMonth = 13 Then
                NYear = NYear + 1
                NMonth = 1
            End If
            ' Month 4 of the start year does not stop the loop, so a year whose first voucher
            ' falls in April yields twelve rows.
            If NMonth = 4 And NYear <> EYear Then
                Exit Sub
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Builds the same monthly Tempfile layout as SaleCrn, from PURCHASE INVOICE and PURCHASE
    ''' RETURN vouchers instead of sales and credit notes.
    ''' </summary>
    Public Sub PurcDrn()
        Dim FTDate As Date
        Dim NMonth As Integer
        Dim NYear As Integer
        Dim EYear As Integer

        Dim No1 As Integer = 1

        If TCn.State = ConnectionState.Closed Then TCn.Open()
        CurrCmd = New OleDbCommand("Delete from Tempfile", TCn)
        CurrCmd.ExecuteNonQuery()

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        If CompCode <> "000" Then
            CurrCmd = New OleDbCommand("Select * From CONSOLIDATE_TRN Where (Vchrdt BETWEEN " & rFinStart & " And " & rFinEnd & ") And Company_Code='" & CompCode & "' Order by VchrDt", CurrConn)
        Else
            CurrCmd = New OleDbCommand("Select * From CONSOLIDATE_TRN Where (Vchrdt BETWEEN " & rFinStart & " And " & rFinEnd & ") Order by VchrDt", CurrConn)
        End If

        CurrDr = CurrCmd.ExecuteReader
        ' The list runs month by month from the first voucher's month (the year's start when it has
        ' none) up to March of the financial year.
        If CurrDr.Read() Then FTDate = DateValue(CurrDr("VchrDt")) Else FTDate = FinStart
        CurrDr.Close()
        NMonth = Month(FTDate)
        NYear = Year(FTDate)
        EYear = Year(FinStart)

        Do
            Dim PurcInvoice As Double = 0
            Dim PurcTax As Double = 0
            Dim PurcReturn As Double = 0
            Dim PurcReturnTax As Double = 0
            Dim MonName As String = ReturnMonthName(NMonth)
            Try
                If CompCode <> "000" Then
                    CurrCmd = New OleDbCommand("SELECT SUM(CN_NET) As Exp1 FROM Consolidate_Trn WHERE Month(Vchrdt)=" & NMonth & " AND Year(Vchrdt)=" & NYear & " AND VType='PURCHASE INVOICE' AND Company_Code='" & CompCode & "'", CurrConn)
                Else
                    CurrCmd = New OleDbCommand("SELECT SUM(CN_NET) As Exp1 FROM Consolidate_Trn WHERE Month(Vchrdt)=" & NMonth & " AND Year(Vchrdt)=" & NYear & " AND VType='PURCHASE INVOICE' ", CurrConn)
                End If

                ' A month with no purchases fails on the DBNull sum and records 0.
                PurcInvoice = CurrCmd.ExecuteScalar
                PurcInvoice = Math.Round(PurcInvoice / 100000, 2)
            Catch ex As Exception
                PurcInvoice = 0
            End Try
            Try
                If CompCode <> "000" Then
                    CurrCmd = New OleDbCommand("SELECT SUM(CN_TAX) As Exp1 FROM Consolidate_Trn WHERE Month(Vchrdt)=" & NMonth & " AND Year(Vchrdt)=" & NYear & " AND VType='PURCHASE INVOICE' AND Company_Code='" & CompCode & "'", CurrConn)
                Else
                    CurrCmd = New OleDbCommand("SELECT SUM(CN_TAX) As Exp1 FROM Consolidate_Trn WHERE Month(Vchrdt)=" & NMonth & " AND Year(Vchrdt)=" & NYear & " AND VType='PURCHASE INVOICE' ", CurrConn)
                End If
                PurcTax = CurrCmd.ExecuteScalar
                PurcTax = Math.Round(PurcTax / 100000, 2)
            Catch ex As Exception
                PurcTax = 0
            End Try

            ' Purchase Return
            Try
                If CompCode <> "000" Then
                    CurrCmd = New OleDbCommand("SELECT SUM(CN_NET) As Exp1 FROM Consolidate_Trn WHERE Month(Vchrdt)=" & NMonth & " AND Year(Vchrdt)=" & NYear & " AND VType='PURCHASE RETURN' AND Company_Code='" & CompCode & "'", CurrConn)
                Else
                    CurrCmd = New OleDbCommand("SELECT SUM(CN_NET) As Exp1 FROM Consolidate_Trn WHERE Month(Vchrdt)=" & NMonth & " AND Year(Vchrdt)=" & NYear & " AND VType='PURCHASE RETURN' ", CurrConn)
                End If
                PurcReturn = CurrCmd.ExecuteScalar
                PurcReturn = Math.Round(PurcReturn / 100000, 2)
            Catch ex As Exception
                PurcReturn = 0
            End Try
            Try
                If CompCode <> "000" Then
                    CurrCmd = New OleDbCommand("SELECT SUM(CN_TAX) As Exp1 FROM Consolidate_Trn WHERE Month(Vchrdt)=" & NMonth & " AND Year(Vchrdt)=" & NYear & " AND VType='PURCHASE RETURN' AND Company_Code='" & CompCode & "'", CurrConn)
                Else
                    CurrCmd = New OleDbCommand("SELECT SUM(CN_TAX) As Exp1 FROM Consolidate_Trn WHERE Month(Vchrdt)=" & NMonth & " AND Year(Vchrdt)=" & NYear & " AND VType='PURCHASE RETURN' ", CurrConn)
                End If
                PurcReturnTax = CurrCmd.ExecuteScalar
                PurcReturnTax = Math.Round(PurcReturnTax / 100000, 2)
            Catch ex As Exception
                PurcReturnTax = 0
            End Try
            ' The columns mean what they do in SaleCrn: TN7 is purchases net of tax less returns
            ' net of tax, and TN8 is purchase tax less return tax.
            CurrCmd = New OleDbCommand("INSERT INTO Tempfile (Company_Name,TFLD0,TFLD1,TN1,TN2,TN3,TN4,TN5,TN6,TN7,TN8,TN9) VALUES ('" & CompName & "','" & MonName & "','" & NYear.ToString & "'," & PurcInvoice & "," & PurcTax & "," & PurcInvoice - PurcTax & "," & PurcReturn & "," & PurcReturnTax & "," & PurcReturn - PurcReturnTax & "," & PurcInvoice - PurcTax - (PurcReturn - PurcReturnTax) & "," & PurcTax - PurcReturnTax & "," & No1 & ")", TCn)
            CurrCmd.ExecuteNonQuery()
            No1 = No1 + 1
            NMonth = NMonth + 1
            If NMonth = 13 Then
                NYear = NYear + 1
                NMonth = 1
            End If
            ' The same stopping rule as SaleCrn applies: the first April after the start year ends
            ' the run.
            If NMonth = 4 And NYear <> EYear Then
                Exit Sub
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Ends every process named EXCEL on the machine, including workbooks opened outside this
    ''' program; errors such as access denied are ignored.
    ''' </summary>
    Public Sub KillExcelProcess()
        Try
            Dim excelProcesses As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcessesByName("EXCEL")
            For Each proc As System.Diagnostics.Process In excelProcesses
                proc.Kill()
            Next proc
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Today's date as MMddyyyy digits is kept in SuperUserPass, read as a number, increased by a
    ''' fixed offset and returned as text. Str puts a leading space before the positive result, so a
    ''' caller comparing text must allow for it.
    ''' </summary>
    Public Function PasswdForToday()
        Dim DateString As String
        Dim xMonth, xDay, XYear As String
        Dim xDate As String
        Dim xPass, yPass, zPass As Integer

        DateString = Format(Date.Now.Date, "MM/dd/yyyy")
        xMonth = Mid(DateString, 1, 2)
        xDay = Mid(DateString, 4, 2)
        XYear = Mid(DateString, 7, 4)
        xDate = xMonth & xDay & XYear

        SuperUserPass = xDate
        xPass = Val(xDate)
        yPass = 6051969
        zPass = xPass + yPass
        xDate = Str(zPass)
        PasswdForToday = xDate
    End Function
    ''' <summary>
    ''' Saves the thread's culture in currentCulture and switches this thread to en-US with the
    ''' short date pattern M/d/yyyy. It also writes that pattern to the current user's regional
    ''' settings in the registry, which that user's other programs read too.
    ''' </summary>
    Public Sub ChangeSystemDateFormate()

        Dim newCulture As New CultureInfo("en-US")
        currentCulture = Thread.CurrentThread.CurrentCulture
        newCulture.DateTimeFormat.ShortDatePattern = "M/d/yyyy"

        Thread.CurrentThread.CurrentCulture = newCulture
        SetValue("HKEY_CURRENT_USER\Control Panel\International", "sShortDate", "M/d/yyyy")
    End Sub

    ''' <summary>
    ''' Looks up the city by name in City_Mas on its own connection built from CurrString, and
    ''' copies its name and state to PartyCity and PartyState. An unknown city shows a message, sets
    ''' CityExist to False and returns at once.
    ''' </summary>
    Public Sub GetCityState(ByVal xPcd As String)
        Dim CPrCn As New OleDbConnection(CurrString)
        Dim CPrCmd As OleDbCommand
        Dim CDR As OleDbDataReader
        CPrCn.Open()
        strSQL = "Select City_Name,State_Name  FROM City_Mas Where City_Name=? "
        CPrCmd = New OleDbCommand(strSQL, CPrCn)
        CPrCmd.Parameters.AddWithValue("@CityName", If(xPcd, ""))
        CDR = CPrCmd.ExecuteReader()
        If CDR.HasRows Then
            CDR.Read()
            PartyCity = CDR("City_Name").ToString
            PartyState = CDR("State_Name").ToString
        Else
            MsgBox("City " & xPcd & " does not exist in City Master. Open the city first with appropriate STATE in Masters > City.")
            CityExist = False
            Exit Sub
        End If
        CDR.Close()
        CPrCn.Close()
        CityExist = True
    End Sub
    ''' <summary>
    ''' Reads only a ledger's parent and group into PaPaLedger and GroupCode, by the same rule as
    ''' CorrectLedgerBalance. A missing ledger leaves both unchanged, and the transaction only wraps
    ''' the read.
    ''' </summary>
    Public Sub GotPaPa(ByVal xLedgerCode As String)
        Dim CorrCmd As New OleDbCommand
        Dim CorrConn As New OleDbConnection
        Dim CorrTrans As OleDbTransaction
        Dim CorrDr As OleDbDataReader
        CorrConn.ConnectionString = CurrString
        CorrConn.Open()
        CorrTrans = CorrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        CorrCmd.Connection = CorrConn
        CorrCmd.Transaction = CorrTrans

        Try
            ' Get the parent ledger and group from Party_mas.
            CorrCmd.CommandText = "SELECT * FROM Party_Mas WHERE Pr_Code=?"
            CorrCmd.Parameters.AddWithValue("@LedgerCode", If(xLedgerCode, ""))
            CorrCmd.CommandType = CommandType.Text
            CorrDr = CorrCmd.ExecuteReader()
            If CorrDr.HasRows Then
                CorrDr.Read()

                If CorrDr("Pr_Under").ToString = "" Then
                    PaPaLedger = xLedgerCode
                Else
                    PaPaLedger = CorrDr("Pr_Under").ToString
                End If

                '               PaPaLedger = Papa ledger of the party.
                GroupCode = CorrDr("Grp_Code") 'get group code
                CorrDr.Close()

            End If
            If Not CorrDr.IsClosed Then CorrDr.Close()
            CorrTrans.Commit()
            CorrConn.Close()
        Catch ex As Exception
            CorrTrans.Rollback()
            CorrConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Totals the net value of TCS-marked invoices for one party, of the voucher type chosen by
    ''' FilterCode, from FinStart to the bill date bDt. It stores in TSCAmoutForDeduction how far
    ''' the running total exceeds 5000000. A PAN of at least 10 characters groups all parties
    ''' sharing that PAN, and a shorter one falls back to the party code.
    ''' </summary>
    Public Sub GetTCSAmt(ByVal xPrCd As String, ByVal xVNo As String, ByVal xPartyPANno As String, ByVal bDt As Date)
        ' Any FilterCode other than SALE INVOICE is treated as a purchase.
        If FilterCode = "SALE INVOICE" Then
            VchrType = "SALE INVOICE"
        Else
            VchrType = "PURCHASE INVOICE"
        End If
        Dim IVAmt, IVdedAmt, IvTAmt, ITCSper, IvTAMtSum As Double
        ' Dates are first written dd/MM/yyyy and cut into parts, then rejoined month first on A
        ' systems, so that DateValue reads them in the system order. FinStart on 1 April 2024
        ' becomes 04/01/2024 on an A system and stays 01/04/2024 on a day-first one.
        Dim StartDate As String = Format(FinStart, "dd/MM/yyyy")
        Dim NdDate As String = Format(bDt, "dd/MM/yyyy")
        Dim sDay As String = Mid(StartDate, 1, 2)
        Dim sMonth As String = Mid(StartDate, 4, 2)
        Dim sYear As String = Mid(StartDate, 7, 4)
        Dim fTDate As String = sDay & "/" & sMonth & "/" & sYear
        If SysDateFormate = "A" Then
            fTDate = sMonth & "/" & sDay & "/" & sYear
        End If
        Dim T_FromDate As Date = DateValue(fTDate)
        Dim T_Day As String = Mid(NdDate, 1, 2)
        Dim T_Mont As String = Mid(NdDate, 4, 2)
        Dim T_Year As String = Mid(NdDate, 7, 4)
        Dim T_ToDate As String = T_Day & "/" & T_Mont & "/" & T_Year
        If SysDateFormate = "A" Then
            T_ToDate = T_Mont & "/" & T_Day & "/" & T_Year
        End If
        Dim xToDate As Date = DateValue(T_ToDate)

        ' SQL Server receives quoted MM/dd/yyyy text, and Access receives DateValue('...') around
        ' the system-format date, matching rFinStart and rFinEnd.
        If DatabaseType = "SQL" Or DatabaseType = "SQLEXPRESS" Then
            FromDate = Format(T_FromDate, "MM/dd/yyyy")
            ToDate = Format(xToDate, "MM/dd/yyyy")
            FromDateString = "'" & FromDate & "'"
            ToDateString = "'" & ToDate & "'"
        Else
            FromDate = DateValue(T_FromDate)
            ToDate = DateValue(xToDate)
            FromDateString = "DateValue('" & FromDate & "')"
            ToDateString = "DateValue('" & ToDate & "')"
        End If

        IVAmt = 0
        IvTAmt = 0
        ITCSper = 0.075
        IVdedAmt = 0
        IvTAMtSum = 0
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()


        ' The PAN length picks both the filter column and the value bound to its single ?
        ' placeholder.
        If Len(xPartyPANno) < 10 Then
            strSQL = "Select VchrDt,VchrNo,Cn_Net,TCSOn,TCSPer,TCSAmt,Pr_Name FROM Cons_Party WHERE Vtype='" & VchrType & "' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Pr_Code=? And TCSApply='Y' Order By VchrDt,VchrNo "
        Else
            strSQL = "Select VchrDt,VchrNo,Cn_Net,TCSOn,TCSPer,TCSAmt,Pr_Name FROM Cons_Party WHERE Vtype='" & VchrType & "' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Pr_PANNo=? And TCSApply='Y' Order By VchrDt,VchrNo "
        End If

        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        If Len(xPartyPANno) < 10 Then
            CurrCmd.Parameters.AddWithValue("@PartyCode", If(xPrCd, ""))
        Else
            CurrCmd.Parameters.AddWithValue("@PartyPAN", If(xPartyPANno, ""))
        End If
        CurrCmd.ExecuteNonQuery()
        CurrDr = CurrCmd.ExecuteReader()
        ' Rows come in date and number order, so the excess grows as the bills do. Bills of
        ' 3000000 and 2600000 make a running total of 5600000 and an excess of 600000; below the
        ' threshold the excess stays 0. Cn_Net is read through Val, so text it cannot parse counts
        ' as 0.
        Do While CurrDr.Read
            IVAmt = IVAmt + Val(CurrDr("Cn_Net").ToString)
            If IVAmt >= 5000000 Then
                IVdedAmt = IVAmt - 5000000

            End If
        Loop
        CurrDr.Close()
        ' CurrConn is closed here; later users reopen it when they find it closed.
        CurrConn.Close()
        TSCAmoutForDeduction = IVdedAmt
    End Sub

    ''' <summary>
    ''' A blank or all-space path returns False without touching the disk.
    ''' </summary>
    Public Function FileExists(ByVal FileFullPath As String) As Boolean
        If Trim(FileFullPath) = "" Then Return False
        ' the following replaces the DOS Dir command so you 
        ' don't need to spawn a session to test if the file exists
        If System.IO.File.Exists(FileFullPath) Then
            Return True    ' the FileFullPath exists
        Else
            Return False   ' the FileFullPath doesn't exist
        End If
    End Function
    ''' <summary>
    ''' Fetches at most one row with SELECT TOP 1, so the adapter builds the column list even for an
    ''' empty table, then looks the field up by name. It uses CurrConn, opened when closed, and
    ''' joins the table name into the SQL as given.
    ''' </summary>
    Public Function DoesFieldExist(ByVal tblName As String, ByVal fldName As String, ByVal cnnStr As String) As Boolean
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Given a table and field name
        ' returns true/false indicating whether the field 
        ' exists.
        Dim dt As New DataTable
        Dim chkCmd As String = "Select TOP 1 * from " & tblName
        Dim da As New OleDbDataAdapter(chkCmd, CurrConn)
        da.Fill(dt)
        Dim sIndex As Integer = dt.Columns.IndexOf(fldName)
        If sIndex = -1 Then
            DoesFieldExist = False
        Else
            DoesFieldExist = True
        End If
    End Function

    ''' <summary>
    ''' Sends one HTML message from From to the comma-separated SendTo list, with an optional
    ''' attachment, through an SMTP server picked from the sender's domain. Any error, whether in
    ''' choosing the server, building the message or sending, is shown in a message box and not
    ''' passed on.
    ''' </summary>
    Public Sub EmailSender(ByVal From As String, ByVal DisplayName As String, ByVal SendTo As String, ByVal Message As String, ByVal Subject As String, ByVal Password As String, ByVal cPort As Integer, ByVal Attach As String)
        ' Sends the message to the given addresses through the sender's mail provider.
        Using mMail As New MailMessage()
            mMail.Body = Message
            mMail.Subject = Subject
            Try
                ' Local variable declaration.
                Dim SmptpMail As New SmtpClient

                ' The sender address and password double as the SMTP login, and the port comes
                ' from the caller.
                SmptpMail.Credentials = New NetworkCredential(From, Password)
                SmptpMail.Port = cPort
                '
                Dim sArr As String() = From.Split("@")
                '@ is splitting reference
                Dim sFinal As String() = sArr(1).Split(".")
                '    depending upon your domain name it will get the name from splitting @ and . characters

                Select Case UCase$(sFinal(0))
                    ' The label after the @ up to the first dot, compared in capitals, picks the
                    ' server. GMAIL, YAHOO, LIVE and HOTMAIL use SSL, while AOL does not. A From
                    ' without @ makes sArr(1) fail, which lands in the catch.
                    Case "GMAIL"
                        SmptpMail.Host = "smtp.gmail.com"
                        SmptpMail.EnableSsl = True
                        Exit Select
                    Case "YAHOO"
                        SmptpMail.Host = "smtp.mail.yahoo.com"
                        SmptpMail.EnableSsl = True
                        Exit Select
                    Case "AOL"
                        SmptpMail.Host = "smtp.aol.com"
                        SmptpMail.EnableSsl = False
                        Exit Select
                    Case "LIVE"
                        SmptpMail.Credentials = New NetworkCredential(From, Password)
                        SmptpMail.Host = "smtp.live.com"
                        SmptpMail.EnableSsl = True
                        Exit Select
                    Case "HOTMAIL"
                        SmptpMail.Credentials = New NetworkCredential(From, Password)
                        SmptpMail.Host = "smtp.live.com"
                        SmptpMail.EnableSsl = True
                        Exit Select
                    Case Else
                        ' Any other provider: the mail server stored in the setup (Email Setting).
                        CurrCmd = New OleDbCommand("SELECT smtp FROM Setup_Box WHERE Company_Code=?", CurrConn)
                        ' Other domains read the host from Setup_Box for the current company on
                        ' CurrConn, which must already be open. A missing value gives an empty
                        ' host, and Send then throws into the catch.
                        CurrCmd.Parameters.AddWithValue("?", CompCode & "")
                        SmptpMail.Host = CurrCmd.ExecuteScalar() & ""
                End Select

                Dim MailMsg As New MailMessage()
                ' To declare multiple email id 
                Dim Addr As String() = SendTo.Split(",")

                MailMsg.From = New MailAddress(From, DisplayName, System.Text.Encoding.UTF8)
                ' This is for loop
                Dim j As Byte
                ' j is a Byte, so the loop can walk at most 256 addresses; each piece between
                ' commas becomes one recipient.
                For j = 0 To Addr.Length - 1
                    MailMsg.[To].Add(Addr(j))
                Next


                MailMsg.Subject = Subject
                'This is message body
                MailMsg.Body = Message
                MailMsg.BodyEncoding = System.Text.Encoding.UTF7

                ' Attachments
                If Attach.Length <> 0 Then
                    ' The attachment path must name a readable file; an empty string means no
                    ' attachment.
                    MailMsg.Attachments.Add(New Attachment(Attach))
                End If


                ' Set Email format to Html 
                MailMsg.IsBodyHtml = True


                ' Desne return notification 
                MailMsg.DeliveryNotificationOptions = DeliveryNotificationOptions.OnFailure

                ' The whole SendTo text is also added to the reply-to list, so replies go to the
                ' recipients.
                MailMsg.ReplyToList.Add(SendTo)

                SmptpMail.Send(MailMsg)


            Catch ex As Exception
                MessageBox.Show(ex.Message + "  Error in sending mail..", "EMail", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Using


    End Sub

    ''' <summary>
    ''' Copies a grid's headers and cell values into a new, visible Excel workbook, with headers in
    ''' bold 12-point row 1, data from row 2, and auto-fitted columns. st is late bound and must
    ''' offer RowCount, Columns with HeaderText, and Rows with Cells. The Short counters limit the
    ''' copy to 32767 rows and columns, and Excel stays open because only the reference is dropped.
    ''' </summary>
    Public Sub ExportExcel(ByVal st)
        Dim i As Short
        Dim j As Short
        Dim xlApp As Excel.Application

        Cursor.Current = Cursors.WaitCursor
        ' Start Excel and get Application object.
        xlApp = New Excel.Application
        Try

            ' Add a new workbook.
            Dim xlWBk As Excel.Workbook
            Dim xlWSht As Excel.Worksheet
            ' Get worksheet object.
            xlWBk = xlApp.Workbooks.Add
            xlWSht = xlWBk.Worksheets(1)
            xlApp.Visible = True
            Dim iRowCount As Short = st.RowCount()
            ' Columns.Count - 1 is the last zero-based index, so the loops include every column.
            Dim iColCount As Short = st.Columns.Count - 1
            With xlWSht
                'Clean Excel sheet
                .Cells.Select()
                .Cells.Delete()
                ' Insert first colulms heading in Excel sheet 
                For j = 0 To iColCount
                    .Cells(1, j + 1).Value = st.Columns(j).HeaderText
                Next
                ' Insert Datagrid records in Excel sheet
                For i = 0 To iRowCount - 1
                    For j = 0 To iColCount


                        ' Grid row i goes to sheet row i + 2, because row 1 holds the headers and
                        ' sheet indices start at 1.
                        .Cells(i + 2, j + 1).value = st.Rows(i).Cells(j).Value
                    Next
                Next

                'Formating Excel Sheet
                .Rows("1:1").Font.FontStyle = "Bold"
                .Rows("1:1").Font.Size = 12
                .Cells.Columns.AutoFit()
                .Cells.Select()
                .Cells.EntireColumn.AutoFit()
                .Cells(1, 1).Select()
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor.Current = Cursors.Default
            xlApp = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Trims, cuts to vSpace characters and pads with trailing spaces to exactly vSpace, so a
    ''' space-padded ab with width 5 gives ab followed by three spaces.
    ''' </summary>
    Public Function AlignLeft(ByVal vStr As String, ByVal vSpace As Integer) As String
        ' Allign left the srting passed as parameter
        ' Upto the length of space passed as parameter
        ' USAGE:
        '   Dim Str As String = AlignLeft("Helio world", 5)
        ' Results: "Helio"

        vStr = Trim(vStr)
        vStr = Mid(vStr, 1, vSpace)
        If Len(Trim(vStr)) > vSpace Then
            AlignLeft = Left(vStr, vSpace)
        Else
            AlignLeft = vStr & Space(vSpace - Len(Trim(vStr)))
        End If
    End Function
    ''' <summary>
    ''' Rounds to 2 places and formats with two decimals when PutDesimal is Y, or as a whole number
    ''' otherwise, then pads on the left to vSpace. Text wider than vSpace gives Space a negative
    ''' count, which throws, and the catch returns vSpace asterisks (at most 20). So (1234.5, 8, Y)
    ''' gives a space then 1234.50, and (123456, 4, N) gives four asterisks.
    ''' </summary>
    Public Function AlignRightNumber(ByVal vNumber As String, ByVal vSpace As Integer, ByVal PutDesimal As String) As String
        ' Allign right the srting passed as parameter
        ' Upto the length of space passed as parameter
        ' USAGE:
        '   Dim Str As String = AlignrightNumber("1234567890", 5)
        ' Results: "     67890"
        Try
            If PutDesimal = "Y" Then
                vNumber = Format(Math.Round(Val(vNumber), 2), "0.00")
            Else
                vNumber = Format(Math.Round(Val(vNumber), 2), "0")
            End If
            vNumber = Trim(vNumber)
            AlignRightNumber = Space(vSpace - Len(Trim(vNumber))) & vNumber
        Catch ex As Exception
            Dim xErr As String = "********************"
            AlignRightNumber = Mid(xErr, 1, vSpace)
        End Try
    End Function

    ''' <summary>
    ''' Keeps the first vSpace characters of the trimmed text and pads on the left, so (1234567890,
    ''' 5) gives 12345, and (ab, 5) gives three spaces then ab.
    ''' </summary>
    Public Function AlignRightString(ByVal vStr As String, ByVal vSpace As Integer) As String
        ' Allign right the srting passed as parameter
        ' Upto the length of space passed as parameter
        ' USAGE:
        '   Dim Str As String = AlignRight("1234567890", 5)
        ' Results: "67890"
        '
        vStr = Trim(vStr)
        vStr = Mid(vStr, 1, vSpace)
        AlignRightString = Space(vSpace - Len(Trim(vStr))) & vStr
    End Function

    ''' <summary>
    ''' Pads only on the left with half the spare width, rounded to even by Math.Round, and adds
    ''' nothing on the right. For (Hello, 10) there are 5 spare, 2.5 rounds to 2, and the result is
    ''' two spaces then Hello.
    ''' </summary>
    Public Function AlignCenter(ByVal vStr As String, ByVal vSpace As Integer) As String
        '  Allign centre the srting passed as parameter
        ' Upto the length of space passed as parameter
        '    USAGE:
        '    Dim Str As String = AlignCenter("Hello", 10)
        '    Results: "  Hello"

        vStr = Trim(vStr)
        vStr = Mid(vStr, 1, vSpace)
        Dim totalSpace As Integer = vSpace - Len(vStr)
        AlignCenter = Space(Math.Round(totalSpace / 2, 0)) & vStr
    End Function

    ''' <summary>
    ''' Draws a barcode image for TheText. CodeLetter A, B or C picks the start pattern and the
    ''' checksum's starting value (103, 104 or 105). Each character adds its code minus 32, times
    ''' its 1-based position, and its 11-module pattern is looked up by character code. The sum
    ''' modulo 103 selects the check pattern, and the stop pattern closes the string. For B with AB,
    ''' 104 + 33 + 68 = 205, and 205 mod 103 = 102.
    ''' </summary>
    Public Function Code128(ByVal TheText As String, ByVal CodeLetter As String) As System.Drawing.Image
        Dim IwcCtr As Integer
        Dim Chk As String = ""
        Dim chk2 As Integer
        If CodeLetter = "A" Or CodeLetter = "a" Then
            chk2 = 103
            Chk = "00101111011"
        End If
        If CodeLetter = "B" Or CodeLetter = "b" Then
            chk2 = 104
            Chk = "00101101111"
        End If
        If CodeLetter = "C" Or CodeLetter = "c" Then
            chk2 = 105
            Chk = "00101100011"
        End If

        ' Characters with no table entry add no pattern but still count in the checksum. Any other
        ' CodeLetter starts the sum at 0 with no start pattern.
        For IwcCtr = 1 To Len(TheText)
            chk2 = chk2 + ((Asc(Mid(TheText, IwcCtr, 1)) - 32) * IwcCtr)
            Select Case Asc(Mid(TheText, IwcCtr, 1))
                Case 32
                    Chk = Chk & "00100110011"
                Case 33
                    Chk = Chk & "00110010011"
                Case 34
                    Chk = Chk & "00110011001"
                Case 35
                    Chk = Chk & "01101100111"
                Case 36
                    Chk = Chk & "01101110011"
                Case 37
                    Chk = Chk & "01110110011"
                Case 38
                    Chk = Chk & "01100110111"
                Case 39
                    Chk = Chk & "01100111011"
                Case 40
                    Chk = Chk & "01110011011"
                Case 41
                    Chk = Chk & "00110110111"
                Case 42
                    Chk = Chk & "00110111011"
                Case 43
                    Chk = Chk & "00111011011"
                Case 44
                    Chk = Chk & "01001100011"
                Case 45
                    Chk = Chk & "01100100011"
                Case 46
                    Chk = Chk & "01100110001"
                Case 47
                    Chk = Chk & "01000110011"

                Case 48
                    Chk = Chk & "01100010011"
                Case 49
                    Chk = Chk & "01100011001"
                Case 50
                    Chk = Chk & "00110001101"
                Case 51
                    Chk = Chk & "00110100011"
                Case 52
                    Chk = Chk & "00110110001"
                Case 53
                    Chk = Chk & "00100011011"
                Case 54
                    Chk = Chk & "00110001011"
                Case 55
                    Chk = Chk & "00010010001"
                Case 56
                    Chk = Chk & "00010110011"
                Case 57
                    Chk = Chk & "00011010011"
                Case 58
                    Chk = Chk & "00011011001"
                Case 59
                    Chk = Chk & "00010011011"
                Case 60
                    Chk = Chk & "00011001011"
                Case 61
                    Chk = Chk & "00011001101"
                Case 62
                    Chk = Chk & "00100100111"
                Case 63
                    Chk = Chk & "00100111001"
                Case 64
                    Chk = Chk & "00111001001"
                Case 65
                    Chk = Chk & "01011100111"
                Case 66
                    Chk = Chk & "01110100111"
                Case 67
                    Chk = Chk & "01110111001"
                Case 68
                    Chk = Chk & "01001110111"
                Case 69
                    Chk = Chk & "01110010111"
                Case 70
                    Chk = Chk & "01110011101"
                Case 71
                    Chk = Chk & "00101110111"
                Case 72
                    Chk = Chk & "00111010111"
                Case 73
                    Chk = Chk & "00111011101"
                Case 74
                    Chk = Chk & "01001000111"
                Case 75
                    Chk = Chk & "01001110001"
                Case 76
                    Chk = Chk & "01110010001"
                Case 77
                    Chk = Chk & "01000100111"
                Case 78
                    Chk = Chk & "01000111001"
                Case 79
                    Chk = Chk & "01110001001"
                Case 80
                    Chk = Chk & "00010001001"
                Case 81
                    Chk = Chk & "00101110001"
                Case 82
                    Chk = Chk & "00111010001"

                Case 83
                    Chk = Chk & "00100010111"
                Case 84
                    Chk = Chk & "00100011101"
                Case 85
                    Chk = Chk & "00100010001"
                Case 86
                    Chk = Chk & "00010100111"
                Case 87
                    Chk = Chk & "00010111001"
                Case 88
                    Chk = Chk & "00011101001"
                Case 89
                    Chk = Chk & "00010010111"
                Case 90
                    Chk = Chk & "00010011101"
                Case 91
                    Chk = Chk & "00011100101"
                Case 92
                    Chk = Chk & "00010000101"
                Case 93
                    Chk = Chk & "00110111101"
                Case 94
                    Chk = Chk & "00001110101"
                Case 95
                    Chk = Chk & "01011001111"
                Case 96
                    Chk = Chk & "01011110011"
                Case 97
                    Chk = Chk & "01101001111"
                Case 98
                    Chk = Chk & "01101111001"
                Case 99
                    Chk = Chk & "01111010011"
                Case 100
                    Chk = Chk & "01111011001"
                Case 101
                    Chk = Chk & "01001101111"
                Case 102
                    Chk = Chk & "01001111011"
                Case 103
                    Chk = Chk & "01100101111"
                Case 104
                    Chk = Chk & "01100111101"
                Case 105
                    Chk = Chk & "01111001011"
                Case 106
                    Chk = Chk & "01111001101"

                Case 107
                    Chk = Chk & "00111101101"
                Case 108
                    Chk = Chk & "00110101111"
                Case 109
                    Chk = Chk & "00001000101"
                Case 110
                    Chk = Chk & "00111101011"
                Case 111
                    Chk = Chk & "01110000101"
                Case 112
                    Chk = Chk & "01011000011"
                Case 113
                    Chk = Chk & "01101000011"
                Case 114
                    Chk = Chk & "01101100001"
                Case 115
                    Chk = Chk & "01000011011"
                Case 116
                    Chk = Chk & "01100001011"
                Case 117
                    Chk = Chk & "01100001101"
                Case 118
                    Chk = Chk & "00001011011"
                Case 119
                    Chk = Chk & "00001101011"
                Case 120
                    Chk = Chk & "00001101101"
                Case 121
                    Chk = Chk & "00100100001"
                Case 122
                    Chk = Chk & "00100001001"
                Case 123
                    Chk = Chk & "00001001001"
                Case 124
                    Chk = Chk & "01010000111"
                Case 125
                    Chk = Chk & "01011100001"
                Case 126
                    Chk = Chk & "01110100001"
                Case 127
                    Chk = Chk & "01000010111"
                Case 128
                    Chk = Chk & "01000011101"
                Case 129
                    Chk = Chk & "00001010111"
                Case 130
                    Chk = Chk & "00001011101"
                Case 131
                    Chk = Chk & "01000100001"
                Case 132
                    Chk = Chk & "01000010001"
                Case 133
                    Chk = Chk & "00010100001"
                Case 134
                    Chk = Chk & "00001010001"

                Case 135
                    Chk = Chk & "00101111011"
                Case 136
                    Chk = Chk & "00101101111"
                Case 137
                    Chk = Chk & "00101100011"
                Case 138
                    Chk = Chk & "0011100010100"
            End Select
        Next

        ' The remainder lies from 0 to 102, and the table below has one case for each.
        chk2 = chk2 Mod 103

        Select Case chk2
            Case 0
                Chk = Chk & "00100110011"
            Case 1
                Chk = Chk & "00110010011"
            Case 2
                Chk = Chk & "00110011001"
            Case 3
                Chk = Chk & "01101100111"
            Case 4
                Chk = Chk & "01101110011"
            Case 5
                Chk = Chk & "01110110011"
            Case 6
                Chk = Chk & "01100110111"
            Case 7
                Chk = Chk & "01100111011"
            Case 8
                Chk = Chk & "01110011011"
            Case 9
                Chk = Chk & "00110110111"
            Case 10
                Chk = Chk & "00110111011"
            Case 11
                Chk = Chk & "00111011011"
            Case 12
                Chk = Chk & "01001100011"
            Case 13
                Chk = Chk & "01100100011"
            Case 14
                Chk = Chk & "01100110001"
            Case 15
                Chk = Chk & "01000110011"
            Case 16
                Chk = Chk & "01100010011"
            Case 17
                Chk = Chk & "01100011001"
            Case 18
                Chk = Chk & "00110001101"
            Case 19
                Chk = Chk & "00110100011"
            Case 20
                Chk = Chk & "00110110001"
            Case 21
                Chk = Chk & "00100011011"
            Case 22
                Chk = Chk & "00110001011"
            Case 23
                Chk = Chk & "00010010001"
            Case 24
                Chk = Chk & "00010110011"
            Case 25
                Chk = Chk & "00011010011"

            Case 26
                Chk = Chk & "00011011001"
            Case 27
                Chk = Chk & "00010011011"
            Case 28
                Chk = Chk & "00011001011"
            Case 29
                Chk = Chk & "00011001101"
            Case 30
                Chk = Chk & "00100100111"
            Case 31
                Chk = Chk & "00100111001"
            Case 32
                Chk = Chk & "00111001001"
            Case 33
                Chk = Chk & "01011100111"
            Case 34
                Chk = Chk & "01110100111"
            Case 35
                Chk = Chk & "01110111001"
            Case 36
                Chk = Chk & "01001110111"
            Case 37
                Chk = Chk & "01110010111"
            Case 38
                Chk = Chk & "01110011101"
            Case 39
                Chk = Chk & "00101110111"
            Case 40
                Chk = Chk & "00111010111"
            Case 41
                Chk = Chk & "00111011101"
            Case 42
                Chk = Chk & "01001000111"
            Case 43
                Chk = Chk & "01001110001"
            Case 44
                Chk = Chk & "01110010001"
            Case 45
                Chk = Chk & "01000100111"
            Case 46
                Chk = Chk & "01000111001"

            Case 47
                Chk = Chk & "01110001001"
            Case 48
                Chk = Chk & "00010001001"
            Case 49
                Chk = Chk & "00101110001"
            Case 50
                Chk = Chk & "00111010001"
            Case 51
                Chk = Chk & "00100010111"
            Case 52
                Chk = Chk & "00100011101"
            Case 53
                Chk = Chk & "00100010001"
            Case 54
                Chk = Chk & "00010100111"
            Case 55
                Chk = Chk & "00010111001"
            Case 56
                Chk = Chk & "00011101001"
            Case 57
                Chk = Chk & "00010010111"
            Case 58
                Chk = Chk & "00010011101"
            Case 59
                Chk = Chk & "00011100101"
            Case 60
                Chk = Chk & "00010000101"
            Case 61
                Chk = Chk & "00110111101"
            Case 62
                Chk = Chk & "00001110101"
            Case 63
                Chk = Chk & "01011001111"

            Case 64
                Chk = Chk & "01011110011"
            Case 65
                Chk = Chk & "01101001111"
            Case 66
                Chk = Chk & "01101111001"
            Case 67
                Chk = Chk & "01111010011"
            Case 68
                Chk = Chk & "01111011001"
            Case 69
                Chk = Chk & "01001101111"
            Case 70
                Chk = Chk & "01001111011"
            Case 71
                Chk = Chk & "01100101111"
            Case 72
                Chk = Chk & "01100111101"
            Case 73
                Chk = Chk & "01111001011"
            Case 74
                Chk = Chk & "01111001101"
            Case 75
                Chk = Chk & "00111101101"
            Case 76
                Chk = Chk & "00110101111"
            Case 77
                Chk = Chk & "00001000101"
            Case 78
                Chk = Chk & "00111101011"
            Case 79
                Chk = Chk & "01110000101"
            Case 80
                Chk = Chk & "01011000011"
            Case 81
                Chk = Chk & "01101000011"
            Case 82
                Chk = Chk & "01101100001"
            Case 83
                Chk = Chk & "01000011011"
            Case 84
                Chk = Chk & "01100001011"
            Case 85
                Chk = Chk & "01100001101"
            Case 86
                Chk = Chk & "00001011011"
            Case 87
                Chk = Chk & "00001101011"
            Case 88
                Chk = Chk & "00001101101"
            Case 89
                Chk = Chk & "00100100001"
            Case 90
                Chk = Chk & "00100001001"
            Case 91
                Chk = Chk & "00001001001"
            Case 92
                Chk = Chk & "01010000111"
            Case 93
                Chk = Chk & "01011100001"
            Case 94
                Chk = Chk & "01110100001"
            Case 95
                Chk = Chk & "01000010111"
            Case 96
                Chk = Chk & "01000011101"
            Case 97
                Chk = Chk & "00001010111"
            Case 98
                Chk = Chk & "00001011101"
            Case 99
                Chk = Chk & "01000100001"
            Case 100
                Chk = Chk & "01000010001"
            Case 101
                Chk = Chk & "00010100001"
            Case 102
                Chk = Chk & "00001010001"
        End Select
        '
        ' Append the stop code
        Chk = Chk & "0011100010100"
        '
        Dim bm As New Bitmap(Len(Chk), 60, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        ' The bitmap is one pixel wide per pattern character and 60 pixels high, filled white
        ' first. Each 0 then draws a black one-pixel line and each 1 a white one, 40 pixels tall,
        ' at an x equal to the character's 1-based position.
        Dim gr As Graphics = Graphics.FromImage(bm)
        Dim re As New Rectangle(0, 0, bm.Width, bm.Height)
        Dim chr As String
        Dim drawBrush As New System.Drawing.Drawing2D.LinearGradientBrush(re, Color.White, Color.White, System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
        gr.FillRectangle(drawBrush, re)

        For IwcCtr = 1 To Len(Chk)
            chr = Mid(Chk, IwcCtr, 1)
            If chr = "0" Then
                Dim mPen As Pen = New Pen(Color.Black, 1)
                Dim p1 As New Point(IwcCtr, 0)
                Dim p2 As New Point(IwcCtr, 40)
                gr.DrawLine(mPen, p1, p2)
            Else
                Dim mPen As Pen = New Pen(Color.White, 1)
                Dim p1 As New Point(IwcCtr, 0)
                Dim p2 As New Point(IwcCtr, 40)
                gr.DrawLine(mPen, p1, p2)
            End If
        Next

        ' The readable text goes in the 20-pixel band under the bars, starting 20 pixels from the
        ' left.
        gr.DrawString(TheText, New Font("times new roman", 12, FontStyle.Bold), New SolidBrush(Color.DarkBlue), 20, 40)

        Return bm
    End Function

    ''' <summary>
    ''' Turns each pair of digits into the character whose code is the pair's value plus 32, so 1234
    ''' gives chr(44) and chr(66), that is a comma then B. The loop stops once the next position
    ''' reaches the length, so a trailing odd digit is dropped (123 gives only the character for
    ''' 12). A pair that Val cannot read counts as 0.
    ''' </summary>
    Public Function Toc(ByVal Text2CStr As String) As String
        Dim IwcCtr As Integer = 1
        Dim AuxCodeStr As String = ""
        Dim NewStr As String = ""
        Do
            NewStr = Mid(Text2CStr, IwcCtr, 2)
            AuxCodeStr = AuxCodeStr & Chr(Val(NewStr) + 32)
            IwcCtr = IwcCtr + 2
            NewStr = Mid(Text2CStr, IwcCtr, 1)
            If IwcCtr >= Len(Text2CStr) Then
                Exit Do
            End If
            If NewStr = "" Then
                Exit Do
            End If
        Loop

        Return AuxCodeStr
    End Function
    ''' <summary>
    ''' Returns the Base64 of the UTF-8 bytes, which Decrypt reverses exactly with no key, so abc
    ''' becomes YWJj.
    ''' </summary>
    Public Function Encrypt(ByVal password As String) As String
        Dim strmsg As String = String.Empty
        Dim encode() As Byte = New [Byte](password.Length - 1) {}
        encode = Encoding.UTF8.GetBytes(password)
        strmsg = Convert.ToBase64String(encode)
        Return strmsg
    End Function

    ''' <summary>
    ''' Reverses Encrypt; text that is not valid Base64 makes Convert.FromBase64String throw a
    ''' FormatException, which is not caught here.
    ''' </summary>
    Public Function Decrypt(ByVal encryptpwd As String) As String
        Dim decryptpwd As String = String.Empty
        Dim encoder As New UTF8Encoding()
        Dim utf8Decode As Decoder = encoder.GetDecoder()
        Dim todecode_byte As Byte() = Convert.FromBase64String(encryptpwd)
        Dim charCount As Integer = utf8Decode.GetCharCount(todecode_byte, 0, todecode_byte.Length)
        Dim decoded_char As [Char]() = New [Char](charCount - 1) {}
        utf8Decode.GetChars(todecode_byte, 0, todecode_byte.Length, decoded_char, 0)
        decryptpwd = New [String](decoded_char)
        Return decryptpwd
    End Function
    ''' <summary>
    ''' The OleDb connection string from ReOpenConnection; the balance, city and ledger helpers open
    ''' their own connections from it, which keeps their transactions apart from CurrConn.
    ''' </summary>
    Public CurrString As String
    ''' <summary>
    ''' The shared OleDb connection, opened on demand by most helpers and left open, except by
    ''' GetTCSAmt, which closes it.
    ''' </summary>
    Public CurrConn As OleDbConnection
    Public CurrTrans As OleDbTransaction
    ''' <summary>
    ''' The shared reader; each user closes it before running the next command on CurrConn.
    ''' </summary>
    Public CurrDr As OleDbDataReader
    Public SqlString As String
    Public SqlTrans As SqlTransaction
    Public Sqldr As SqlDataReader
    Public strSQL As String
    ''' <summary>
    ''' The connection for the Tempfile work table written by SaleCrn and PurcDrn; it must be built
    ''' before they run.
    ''' </summary>
    Public TCn As OleDbConnection
    Public TCmd As OleDbCommand
    Public TDr As OleDbDataReader
    ''' <summary>
    ''' The company's state from Setup_Box, set by LoadParameters.
    ''' </summary>
    Public myState As String
    Public iNCopy As Integer             ' Number of copies
    Public sPgSize As String             ' Printer Paper Size
    Public sPrinterName As String     ' Printer Name for printing
    Public sPgResloution As String   ' Printer Paper Resolution
    Public sPgSource As String           ' Printer Paper Source
    Public bCollate As Boolean           ' Collate/Sort pages
    ''' <summary>
    ''' The culture saved by ChangeSystemDateFormate before it switches the thread to en-US.
    ''' </summary>
    Public currentCulture As CultureInfo

End Module
