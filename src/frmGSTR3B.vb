' Builds a GSTR 3B style summary in the dgvGSTR grid for the date range typed into the form, and
' can copy that grid into an Excel workbook. The date handlers keep each text box and its picker
' in step. cmdOk_Click turns the range into the shared FromDateString and ToDateString SQL
' fragments and then calls FillGSTR3B. FillGSTR3B writes the fixed headings row by row. Before
' each section that needs figures, it calls a Calculate method that reads Cons_Party or Print_File
' over CurrConn and leaves its totals in the form's t* fields. btxExcel_Click exports whatever the
' grid holds, and the nested HMergedCell draws one label across a span of columns.
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Imports System.Math
Imports System.Security.Cryptography
Imports System.IO
Imports System.Drawing.BufferedGraphicsManager
Imports System.Drawing.BufferedGraphics

Public Class frmGSTR3B

    ''' <summary>
    ''' Reader for the per-state sale query inside the 3.2 loop of FillGSTR3B. It is opened while
    ''' CurrDr is still walking the distinct state names, and it is closed before the outer loop
    ''' moves to the next state.
    ''' </summary>
    Private dr1 As OleDbDataReader
    Dim d1, d2, d3 As String
    Dim NewDt As String
    Dim Max, TotalRecs As Integer
    Dim SameDrCr As String
    Dim nD1 As Date
    Dim Para1 As String
    Dim Para2 As String
    Dim Bgw As Boolean
    Dim ProcName As String
    Dim Inicio As Date
    Dim CurrentRow As Integer
    Dim CurrentCol As Integer
    Dim FDate As String
    Dim TDate As String

    Dim cVType As String
    Dim cVType2 As String
    Dim cRType As String
    Dim rName As String
    Dim rType As String
    Dim nBalance As Double
    Dim xLedCode As String
    Dim xLedName As String
    Dim Dis2Vat As String
    Dim Dis2AP As String
    Dim NotPrint As String
    ''' <summary>
    ''' Checked first by cmdOk_Click: while it is True the OK button does nothing.
    ''' </summary>
    Dim WorkInProgress As Boolean
    Dim ListClause As String

    Private WithEvents bnd As BindingSource
    Dim InvType As String
    ''' <summary>
    ''' Totals shared between the Calculate methods and FillGSTR3B. Each Calculate method sets its
    ''' own totals to zero before summing, so a second click on OK replaces the figures instead of
    ''' adding to them.
    ''' </summary>
    Dim tImportTax, tNilRateLocal, tNilRateCentral, tOtherRated, tNonGSTLocal, tNonGSTCentral As Double
    ''' <summary>
    ''' Scratch holder for the Cn_LC code of the row being read in the nil-rated, other-rated and
    ''' input credit loops.
    ''' </summary>
    Dim TaxType As String
    ''' <summary>
    ''' Outward totals. The Igst/Sgst/Cgst fields come from CalculateOutwardTax and tNillRated from
    ''' CalculateOutwardNilRated. The InterState pair is reset for each state in the 3.2 loop.
    ''' </summary>
    Dim tIgstTaxable, tIgst, tSgstTaxable, tSgst, tCgstTaxable, tCgst, tNillRated, tInterStateSale, tInterStateTax As Double
    ''' <summary>
    ''' Input credit from purchase invoices coded C or L, filled by CalculateInputTaxCredit.
    ''' </summary>
    Dim tInputIGST, tInputCGST, tInputSGST As Double
    ''' <summary>
    ''' Credit reversed through purchase-return debit notes. TaxReverce fills these, and rows 4(C)
    ''' and 6.1 subtract them.
    ''' </summary>
    Dim tIgstRev, tCgstRev, tSgstRev As Double

    Private Sub frmGSTR3B_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' When ScreenResOK is True the form is maximised and its panel centred; otherwise the form
        ' sizes itself to its content and scrolls.
        If ScreenResOK = True Then
            Call Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        dgvGSTR.AutoResizeRows(DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders)
    End Sub
    ''' <summary>
    ''' Uses the working area with 15 percent of its height taken off, so the panel sits a little
    ''' above true centre. Each division gives a Double that is rounded to even when assigned to an
    ''' Integer. A 1366 by 728 area and a 600 by 500 panel give a usable height of 619 (728 - 109.2
    ''' = 618.8), Left 383, and Top 60 (119 / 2 = 59.5).
    ''' </summary>
    Public Sub Center_Form() 'Center_Form() For 1366x768 Resolution
        Dim screenWidth, screenHeight As Integer
        screenWidth = Screen.PrimaryScreen.WorkingArea.Size.Width
        screenHeight = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)
        Me.WindowState = FormWindowState.Maximized
        '-----------------------------------------------------------
        Panel1.Left = (screenWidth - Panel1.Width) / 2
        Panel1.Top = (screenHeight - Panel1.Height) / 2
    End Sub
    Private Sub txtFromDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFromDate.KeyPress
        ' Only the Enter key triggers validation; other keys are left for the text box to handle.
        If e.KeyChar <> Microsoft.VisualBasic.ChrW(13) Then Exit Sub
        ' The next lines read ReturnDate and xValidDate right after this call, so they rely on
        ' ConvertDate to set both. The text box gets the reformatted text and the picker gets the
        ' parsed date.
        Call ConvertDate(txtFromDate.Text)
        txtFromDate.Text = ReturnDate
        If IsDate(xValidDate) = True Then
            ' Setting the picker raises dtpFromDate_ValueChanged, which rewrites the text box in
            ' dd/MM/yyyy form and focuses it. Focus moves on to the To date only after the range
            ' check below passes.
            dtpFromDate.Value = xValidDate
        Else
            MsgBox("Eh? Error in date.")
            txtFromDate.Focus()
            Exit Sub
        End If
        ' FinStart and FinEnd bound the allowed range. An out-of-range date is reported but the
        ' picker keeps it, and the handler exits without moving focus on, so the user can retype.
        If dtpFromDate.Value < FinStart Or dtpFromDate.Value > FinEnd Then
            MsgBox("Crossing Financial Year Limitations. Please Check?")
            Exit Sub
        End If
        txtToDate.Focus()
    End Sub
    Private Sub txtToDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtToDate.KeyPress
        ' Same steps as the From box, except that on success focus goes to the OK button.
        If e.KeyChar <> Microsoft.VisualBasic.ChrW(13) Then Exit Sub
        Call ConvertDate(txtToDate.Text)
        txtToDate.Text = ReturnDate
        If IsDate(xValidDate) = True Then
            dtpToDate.Value = xValidDate
        Else
            MsgBox("Eh? Error in date.")
            txtToDate.Focus()
            Exit Sub
        End If
        If dtpToDate.Value < FinStart Or dtpToDate.Value > FinEnd Then
            MsgBox("Crossing Financial Year Limitations. Please Check?")
            Exit Sub
        End If
        cmdOk.Focus()
    End Sub
    Private Sub dtpFromDate_ValueChanged(sender As Object, e As EventArgs) Handles dtpFromDate.ValueChanged
        ' Keeps the text box in the dd/MM/yyyy shape that cmdOk_Click slices by character
        ' position.
        txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
        txtFromDate.Focus()
    End Sub
    Private Sub dtpToDate_ValueChanged(sender As Object, e As EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
        txtToDate.Focus()
    End Sub
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If WorkInProgress = True Then Exit Sub

        strSQL = ""
        cVType2 = ""
        If cVType = "SALE INVOICE" Then cVType2 = "SALE CHALLAN"
        If cVType = "PURCHASE INVOICE" Then cVType2 = "PURCHASE CHALLAN"

        ' Both boxes must hold exactly ten characters because the slicing below assumes
        ' dd/MM/yyyy: characters 1-2 are the day, 4-5 the month and 7-10 the year.
        If txtFromDate.Text.Length <> 10 Then
            MsgBox("Please Enter the Correct Date.")
            txtFromDate.Focus()
            Exit Sub
        End If
        If txtToDate.Text.Length <> 10 Then
            MsgBox("Please Enter the Correct Date.")
            txtToDate.Focus()
            Exit Sub
        End If

        Call DateTimeEvent()

        ' Rebuilds the date string for DateValue. With SysDateFormate = "A" the day and month swap
        ' places, so dd/MM/yyyy text is parsed as MM/dd/yyyy.
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        ' Assigning the picker fires its ValueChanged handler, which writes the text back in
        ' dd/MM/yyyy form.
        dtpFromDate.Value = DateValue(NewDt)
        ' FDate and TDate hold the same date as eight digits, day first, with the separators
        ' dropped.
        FDate = d1 & d2 & d3

        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpToDate.Value = DateValue(NewDt)
        TDate = d1 & d2 & d3

        ' The range becomes SQL text that every query in this form splices into its BETWEEN
        ' clause. SQL and SQLEXPRESS targets get quoted MM/dd/yyyy literals. Every other database
        ' type gets the date wrapped in a DateValue(...) call inside the SQL, so the engine parses
        ' it itself.
        If DatabaseType = "SQL" Or DatabaseType = "SQLEXPRESS" Then
            FromDate = Format(dtpFromDate.Value.Date, "MM/dd/yyyy")
            ToDate = Format(dtpToDate.Value.Date, "MM/dd/yyyy")
            FromDateString = "'" & FromDate & "'"
            ToDateString = "'" & ToDate & "'"
        Else
            FromDate = DateValue(dtpFromDate.Value)
            ToDate = DateValue(dtpToDate.Value)
            FromDateString = "DateValue('" & FromDate & "')"
            ToDateString = "DateValue('" & ToDate & "')"
        End If

        ' dFromDate and dToDate keep the range as Date values alongside the string forms.
        dFromDate = dtpFromDate.Value
        dToDate = dtpToDate.Value

        ' FillGSTR3B reaches FromDateString and ToDateString through the Calculate methods, so it
        ' must run only after the assignments above.
        Call FillGSTR3B()

    End Sub
    ''' <summary>
    ''' Writes the whole return into dgvGSTR from the top. Rno always holds the index of the last
    ''' added row, so each Rows.Add is followed by an increment before the cells are written; a
    ''' double Add with Rno + 2 leaves one blank spacer row. Columns 0 and 1 hold the section number
    ''' and description, and columns 2 onward hold that section's headings or amounts.
    ''' </summary>
    Private Sub FillGSTR3B()
        Dim Rno As Integer
        Dim MonthNumber As String
        Dim MonthName As String
        Dim YearName As String
        Dim State As String
        Dim GSTNo As String

        ' Clearing first makes a repeat run replace the previous report rather than append to it.
        dgvGSTR.Rows.Clear()
        Rno = 0
        dgvGSTR.Rows.Add()
        dgvGSTR.Item(3, Rno).Value = "GSTR 3B"
        dgvGSTR.Rows(Rno).Cells(3).Style.Font = New Font("Times New Roman", 12, FontStyle.Bold)

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(3, Rno).Value = "See Rule 61[5]"
        dgvGSTR.Rows(Rno).Cells(3).Style.Font = New Font("Times New Roman", 12, FontStyle.Bold)

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        ' The Year line shows FinYear as the program holds it, while the Month line is built from
        ' the From date alone.
        dgvGSTR.Item(5, Rno).Value = "Year"
        dgvGSTR.Item(6, Rno).Value = FinYear
        ' Characters 4-5 of the From date are converted to an Integer for MonthName and the result
        ' is cut to three letters, so "04" shows as Apr under an English culture.
        MonthNumber = Mid(txtFromDate.Text, 4, 2)
        MonthName = Mid(DateAndTime.MonthName(MonthNumber), 1, 3)
        YearName = Mid(txtFromDate.Text, 7, 4)
        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(5, Rno).Value = "Month"
        dgvGSTR.Item(6, Rno).Value = MonthName & "-" & YearName

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(0, Rno).Value = "1"
        dgvGSTR.Item(1, Rno).Value = "GSTIN"
        GSTNo = CompGstNo
        dgvGSTR.Item(2, Rno).Value = GSTNo

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(0, Rno).Value = "2"
        dgvGSTR.Item(1, Rno).Value = "Legal name of the registered person"
        dgvGSTR.Item(2, Rno).Value = CompName

        dgvGSTR.Rows.Add()
        dgvGSTR.Rows.Add()
        Rno = Rno + 2
        dgvGSTR.Item(0, Rno).Value = "3.1"
        dgvGSTR.Item(1, Rno).Value = "Detail of Outward Supplies and Inward supplies liable to reverse charges"

        dgvGSTR.Rows.Add()
        dgvGSTR.Rows.Add()
        Rno = Rno + 2
        dgvGSTR.Item(1, Rno).Value = "Nature of Supplies"
        dgvGSTR.Item(2, Rno).Value = "Total Taxable Value"
        dgvGSTR.Item(3, Rno).Value = "Integrated Tax"
        dgvGSTR.Item(4, Rno).Value = "Central Tax"
        dgvGSTR.Item(5, Rno).Value = "State/ UT Tax"
        dgvGSTR.Item(6, Rno).Value = "Cess"

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "1"
        dgvGSTR.Item(2, Rno).Value = "2"
        dgvGSTR.Item(3, Rno).Value = "3"
        dgvGSTR.Item(4, Rno).Value = "4"
        dgvGSTR.Item(5, Rno).Value = "5"
        dgvGSTR.Item(6, Rno).Value = "6"

        ' These three calls fill the outward totals used by rows (a) to (c), so they must run
        ' before those rows are written.
        Call CalculateOutwardTax()
        Call CalculateOutwardNilRated()
        Call CalculateOutwardOtherRated()

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "( a) Outward taxable supplies (other than zero rated, nil rated and exempted)"
        ' The taxable value is the IGST taxable sum plus the SGST taxable sum, less the nil-rated
        ' lines. For example, IGST taxable 10000, SGST taxable 20000 and nil-rated 3000 give
        ' 27000. The CGST taxable sum is not added.
        dgvGSTR.Item(2, Rno).Value = tIgstTaxable + tSgstTaxable - tNillRated
        dgvGSTR.Item(3, Rno).Value = tIgst
        dgvGSTR.Item(4, Rno).Value = tCgst
        dgvGSTR.Item(5, Rno).Value = tSgst
        dgvGSTR.Item(6, Rno).Value = 0

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "( b) Outward taxable supplies (zero rated)"
        ' This row shows tNillRated: the Print_File sale lines with no IGST whose Cn_LC is C or L.
        dgvGSTR.Item(2, Rno).Value = tNillRated
        dgvGSTR.Item(3, Rno).Value = 0
        dgvGSTR.Item(4, Rno).Value = 0
        dgvGSTR.Item(5, Rno).Value = 0
        dgvGSTR.Item(6, Rno).Value = 0

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "( c) Other outward supplies, (Nil rated, exempted)"
        dgvGSTR.Item(2, Rno).Value = tOtherRated
        dgvGSTR.Item(3, Rno).Value = 0
        dgvGSTR.Item(4, Rno).Value = 0
        dgvGSTR.Item(5, Rno).Value = 0
        dgvGSTR.Item(6, Rno).Value = 0

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "( e) Non GST outward supplies"
        dgvGSTR.Rows.Add()
        dgvGSTR.Rows.Add()
        Rno = Rno + 2
        dgvGSTR.Item(0, Rno).Value = "3.2"
        dgvGSTR.Item(1, Rno).Value = "3.2 Of the supplies shown in 3.1 (a) above, details of inter-State supplies made to unregistered persons,"
        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "composition taxable persons and UIN holders"
        dgvGSTR.Rows.Add()
        dgvGSTR.Rows.Add()
        Rno = Rno + 2
        dgvGSTR.Item(2, Rno).Value = "Place of Supply (State/UT)"
        dgvGSTR.Item(3, Rno).Value = "Total Taxable Value"
        dgvGSTR.Item(4, Rno).Value = "Amount of Integrated Tax"

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "1"
        dgvGSTR.Item(2, Rno).Value = "2"
        dgvGSTR.Item(3, Rno).Value = "3"
        dgvGSTR.Item(4, Rno).Value = "4"
        dgvGSTR.Item(5, Rno).Value = "5"
        dgvGSTR.Item(6, Rno).Value = "6"

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "Supplies made to Unregistered Persons"

        ' Opens the connection if it is closed. Outer loop over every distinct state name in
        ' Cons_Party; for each state a second command and reader run on the same connection while
        ' CurrDr stays open.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        strSQL = "SELECT Distinct State_Name FROM Cons_Party ORDER BY State_Name "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read = True
            State = CurrDr.Item("State_Name").ToString
            tInterStateSale = 0
            tInterStateTax = 0
            ' The state is passed as a positional ? parameter: OleDb ignores the name given to
            ' AddWithValue and matches by order. Only uncancelled sale invoices coded C within the
            ' range are read.
            CurrCmd = New OleDbCommand("SELECT * FROM Cons_Party WHERE STATE_NAME=? And Cn_LC='C' And VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@State", State)
            dr1 = CurrCmd.ExecuteReader
            Do While dr1.Read = True
                GSTNo = dr1.Item("Pr_GstNo").ToString
                ' A party counts as unregistered when its GST number is shorter than the 15
                ' characters of a GSTIN, a blank number included. Two such invoices of 5000 and
                ' 3000 taxable, with 900 and 540 IGST, give 8000 and 1440 for the state.
                If Len(GSTNo) < 15 Then
                    tInterStateSale = tInterStateSale + Val(dr1.Item("CN_IGSTTaxableAmt").ToString)
                    tInterStateTax = tInterStateTax + Val(dr1.Item("CN_IGSTamt").ToString)
                End If
            Loop
            ' dr1 is closed here so that a fresh reader can be opened for the next state.
            dr1.Close()
            ' Only states with a non-zero total get a line. The first state is written onto the
            ' "Supplies made to Unregistered Persons" row itself, and each written state then adds
            ' the next row. After the loop, Rno therefore points at one empty row. With no
            ' qualifying state, the label row stays without figures.
            If tInterStateSale <> 0 Then
                dgvGSTR.Item(2, Rno).Value = State
                dgvGSTR.Item(3, Rno).Value = tInterStateSale
                dgvGSTR.Item(4, Rno).Value = tInterStateTax

                dgvGSTR.Rows.Add()
                Rno = Rno + 1

            End If
        Loop
        CurrDr.Close()

        ' The connection is closed after the state loop; the Calculate methods called later reopen
        ' it when they find it closed.
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()

        ' When any state was written, the loop leaves Rno on an added but empty row, so the
        ' composition row follows one blank row. With no state written, it follows the label row
        ' directly.
        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "Supplies made to Composition Taxable Persons"
        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "Supplies made to UIN Holders"

        dgvGSTR.Rows.Add()
        dgvGSTR.Rows.Add()
        Rno = Rno + 2
        dgvGSTR.Item(0, Rno).Value = "4"
        dgvGSTR.Item(1, Rno).Value = "Eligible ITC"

        dgvGSTR.Rows.Add()
        dgvGSTR.Rows.Add()
        Rno = Rno + 2
        dgvGSTR.Item(1, Rno).Value = "Details"
        dgvGSTR.Item(2, Rno).Value = "Integrated Tax"
        dgvGSTR.Item(3, Rno).Value = "Central Tax"
        dgvGSTR.Item(4, Rno).Value = "State/ UT Tax"
        dgvGSTR.Item(5, Rno).Value = "Cess"

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "1"
        dgvGSTR.Item(2, Rno).Value = "2"
        dgvGSTR.Item(3, Rno).Value = "3"
        dgvGSTR.Item(4, Rno).Value = "4"
        dgvGSTR.Item(5, Rno).Value = "5"

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "(A) ITC Available (whether in full or part)"

        ' CalculateImportPurchase closes CurrConn when done, and the later Calculate methods
        ' reopen it as needed.
        Call CalculateImportPurchase()

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "(1) Import of goods"
        dgvGSTR.Item(2, Rno).Value = tImportTax

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "(2) Import of services"

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "(3) Inward supplies liable to reverse charge (other than 1 & 2 above)"

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "(4) Inward supplies from ISD"

        ' Fills the C and L purchase credit. I-coded invoices go only to CalculateImportPurchase,
        ' so rows (1) and (5) never count the same invoice.
        Call CalculateInputTaxCredit()

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "(5) All other ITC"
        dgvGSTR.Item(2, Rno).Value = tInputIGST
        dgvGSTR.Item(3, Rno).Value = tInputCGST
        dgvGSTR.Item(4, Rno).Value = tInputSGST
        dgvGSTR.Item(5, Rno).Value = 0

        ' TaxReverce must run before the (B) row and before the net figures in (C) and 6.1, which
        ' subtract its totals.
        Call TaxReverce()
        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "(B) ITC Reversed"
        dgvGSTR.Item(2, Rno).Value = tIgstRev
        dgvGSTR.Item(3, Rno).Value = tCgstRev
        dgvGSTR.Item(4, Rno).Value = tSgstRev
        dgvGSTR.Item(5, Rno).Value = 0

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "(1) As per rules 42 & 43 of CGST Rules"

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "(2) Others"

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "(C) Net ITC Available (A) – (B)"
        ' Net ITC per tax head is (A) minus (B): import IGST 1000 and input IGST 5000 with 800
        ' reversed gives 5200. The import tax in row (1) is part of the IGST difference.
        dgvGSTR.Item(2, Rno).Value = tImportTax + tInputIGST - tIgstRev
        ' The CGST and SGST nets have no import part: input CGST 2500 with 300 reversed gives
        ' 2200.
        dgvGSTR.Item(3, Rno).Value = tInputCGST - tCgstRev
        dgvGSTR.Item(4, Rno).Value = tInputSGST - tSgstRev
        dgvGSTR.Item(5, Rno).Value = 0

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "(D) Ineligible ITC"

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "(1) As per section 17(5)"

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "(2) Others"

        dgvGSTR.Rows.Add()
        dgvGSTR.Rows.Add()
        Rno = Rno + 2
        dgvGSTR.Item(0, Rno).Value = "5"
        dgvGSTR.Item(1, Rno).Value = "Values of exempt, nil-rated and non-GST inward supplies"

        dgvGSTR.Rows.Add()
        dgvGSTR.Rows.Add()
        Rno = Rno + 2
        dgvGSTR.Item(1, Rno).Value = "Nature of supplies "
        dgvGSTR.Item(2, Rno).Value = "Inter-State supplies"
        dgvGSTR.Item(3, Rno).Value = " Intra-State supplies"

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "1"
        dgvGSTR.Item(2, Rno).Value = "2"
        dgvGSTR.Item(3, Rno).Value = "3"

        ' Fills the nil-rated inward totals: the inter-State column takes the C-coded sum and the
        ' intra-State column the L-coded sum.
        Call CalculateInwardNilRated()

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "From a supplier under composition scheme, Exempt and Nil rated supplyt"
        dgvGSTR.Item(2, Rno).Value = tNilRateCentral
        dgvGSTR.Item(3, Rno).Value = tNilRateLocal

        ' Fills the non-GST purchase totals, split between the two columns in the same way.
        Call CalculateNonGSTPurchase()

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "Non GST supply"
        dgvGSTR.Item(2, Rno).Value = tNonGSTCentral
        dgvGSTR.Item(3, Rno).Value = tNonGSTLocal

        dgvGSTR.Rows.Add()
        dgvGSTR.Rows.Add()
        Rno = Rno + 2
        dgvGSTR.Item(0, Rno).Value = "6.1"
        dgvGSTR.Item(1, Rno).Value = "Payment of Tax"

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(4, Rno).Value = "Paid Through ITC"

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "Description"
        dgvGSTR.Item(2, Rno).Value = "Tax payable"
        dgvGSTR.Item(3, Rno).Value = "Tax"
        dgvGSTR.Item(4, Rno).Value = "Central Tax"
        dgvGSTR.Item(5, Rno).Value = "Tax"
        dgvGSTR.Item(6, Rno).Value = "Cess"
        dgvGSTR.Item(7, Rno).Value = "Tax Paid TDS/TCS"
        dgvGSTR.Item(8, Rno).Value = "Tax/Cess paid in cash"
        dgvGSTR.Item(9, Rno).Value = "Interest"
        dgvGSTR.Item(10, Rno).Value = "Late Fee"

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "1"
        dgvGSTR.Item(2, Rno).Value = "2"
        dgvGSTR.Item(3, Rno).Value = "3"
        dgvGSTR.Item(4, Rno).Value = "4"
        dgvGSTR.Item(5, Rno).Value = "5"
        dgvGSTR.Item(6, Rno).Value = "6"
        dgvGSTR.Item(7, Rno).Value = "7"
        dgvGSTR.Item(8, Rno).Value = "8"
        dgvGSTR.Item(9, Rno).Value = "9"
        dgvGSTR.Item(10, Rno).Value = "10"

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "Integrated Tax"
        ' Tax payable is the outward tax of row 3.1(a). The paid-through-ITC figure repeats the
        ' net ITC of row 4(C) for the same head, placed in column 3 for IGST, 4 for CGST and 5 for
        ' SGST.
        dgvGSTR.Item(2, Rno).Value = tIgst
        dgvGSTR.Item(3, Rno).Value = tImportTax + tInputIGST - tIgstRev

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "Central Tax"
        dgvGSTR.Item(2, Rno).Value = tCgst
        dgvGSTR.Item(4, Rno).Value = tInputCGST - tCgstRev

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "State/UT Tax"
        dgvGSTR.Item(2, Rno).Value = tSgst
        dgvGSTR.Item(5, Rno).Value = tInputSGST - tSgstRev

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "Cess"

        dgvGSTR.Rows.Add()
        dgvGSTR.Rows.Add()
        Rno = Rno + 2
        dgvGSTR.Item(0, Rno).Value = "6.2"
        dgvGSTR.Item(1, Rno).Value = "TDS/TCS Credit"

        dgvGSTR.Rows.Add()
        dgvGSTR.Rows.Add()
        Rno = Rno + 2
        dgvGSTR.Item(1, Rno).Value = "Details"
        dgvGSTR.Item(2, Rno).Value = "Integrated Tax"
        dgvGSTR.Item(3, Rno).Value = "Central Tax"
        dgvGSTR.Item(4, Rno).Value = "State/ UT Tax"

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "1"
        dgvGSTR.Item(2, Rno).Value = "2"
        dgvGSTR.Item(3, Rno).Value = "3"
        dgvGSTR.Item(4, Rno).Value = "4"

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "TDS"

        dgvGSTR.Rows.Add()
        Rno = Rno + 1
        dgvGSTR.Item(1, Rno).Value = "TCS"

    End Sub
    ''' <summary>
    ''' Sums outward tax for the range from Cons_Party invoice headers, then takes off sales-return
    ''' credit notes (Bill_Series SR with Cn_ClConv Y). Rows coded L feed the SGST and CGST totals;
    ''' every other code, C included, feeds the IGST totals. Each addition is rounded to two
    ''' decimals as it is made.
    ''' </summary>
    Private Sub CalculateOutwardTax()
        Dim BillNo, cLC As String
        Dim Rno As Integer

        ' These are form fields, so they are reset here to keep them from carrying over from an
        ' earlier run.
        tIgstTaxable = 0
        tCgstTaxable = 0
        tSgstTaxable = 0
        tIgst = 0
        tCgst = 0
        tSgst = 0

        Rno = 0
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        strSQL = "SELECT VchrDt,Bill_Series,VchrNo,Pr_Name,Pr_GSTNo,Cn_Net,Cn_IgstTaxableAmt,Cn_IgstAmt,Cn_SgstTaxableAmt,Cn_SgstAmt,Cn_CgstTaxableAmt,Cn_CgstAmt,Cno,Cn_LC " &
               "FROM Cons_Party WHERE VType='SALE INVOICE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' ORDER BY VchrDt,VchrNo "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read = True
            cLC = CurrDr.Item("Cn_LC").ToString
            BillNo = CurrDr.Item("Vchrno").ToString
            ' Val reads the leading number of the text and gives 0 for blank or non-numeric text,
            ' so a missing amount adds nothing.
            If cLC = "L" Then
                tSgstTaxable = Math.Round(tSgstTaxable + Val(CurrDr.Item("Cn_SgstTaxableAmt").ToString), 2)
                tSgst = Math.Round(tSgst + Val(CurrDr.Item("Cn_SgstAmt").ToString), 2)
                tCgstTaxable = Math.Round(tCgstTaxable + Val(CurrDr.Item("Cn_CgstTaxableAmt").ToString), 2)
                tCgst = Math.Round(tCgst + Val(CurrDr.Item("Cn_CgstAmt").ToString), 2)
            Else
                Dim xIGTaxable, xIGTax As Double
                xIGTaxable = Val(CurrDr.Item("Cn_IgstTaxableAmt").ToString)
                xIGTax = Val(CurrDr.Item("Cn_IgstAmt").ToString)

                tIgstTaxable = Math.Round(tIgstTaxable + Val(CurrDr.Item("Cn_IgstTaxableAmt").ToString), 2)
                tIgst = Math.Round(tIgst + Val(CurrDr.Item("Cn_IgstAmt").ToString), 2)
            End If
        Loop
        CurrDr.Close()

        ' Credit notes are subtracted with the same split: invoices with 900 SGST and a return of
        ' 150 SGST leave tSgst at 750.
        strSQL = "SELECT VchrDt,Bill_Series,VchrNo,Pr_Name,Pr_GSTNo,Cn_Net,Cn_IgstTaxableAmt,Cn_IgstAmt,Cn_SgstTaxableAmt,Cn_SgstAmt,Cn_CgstTaxableAmt,Cn_CgstAmt,Cno,Cn_LC " &
               "FROM Cons_Party WHERE VTYpe='CREDIT NOTE' And Bill_Series='SR' And Cn_ClConv='Y' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' ORDER BY VchrDt,VchrNo "
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read = True
            cLC = CurrDr.Item("Cn_LC").ToString
            BillNo = CurrDr.Item("VchrNo").ToString
            If cLC = "L" Then
                tSgstTaxable = Math.Round(tSgstTaxable - Val(CurrDr.Item("Cn_SgstTaxableAmt").ToString), 2)
                tSgst = Math.Round(tSgst - Val(CurrDr.Item("Cn_SgstAmt").ToString), 2)
                tCgstTaxable = Math.Round(tCgstTaxable - Val(CurrDr.Item("Cn_CgstTaxableAmt").ToString), 2)
                tCgst = Math.Round(tCgst - Val(CurrDr.Item("Cn_CgstAmt").ToString), 2)
            Else
                tIgstTaxable = Math.Round(tIgstTaxable - Val(CurrDr.Item("Cn_IgstTaxableAmt").ToString), 2)
                tIgst = Math.Round(tIgst - Val(CurrDr.Item("Cn_IgstAmt").ToString), 2)
            End If
        Loop
        CurrDr.Close()

    End Sub
    ''' <summary>
    ''' Works on line items in Print_File rather than invoice headers. Every sale line with Tr_IGST
    ''' = 0 whose Cn_LC is C or L adds its Tr_TaxableAmt, and the matching sales-return credit note
    ''' lines subtract theirs. Lines of 1200 and 800 less a returned 300 leave 1700.
    ''' </summary>
    Private Sub CalculateOutwardNilRated()
        tNillRated = 0
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        strSQL = "SELECT * FROM Print_File WHERE VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Tr_IGST=0 AND Tr_Canc<>'Y' ORDER BY VchrDt,VchrNo "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read = True
            TaxType = CurrDr.Item("Cn_LC").ToString
            If TaxType = "C" Or TaxType = "L" Then
                tNillRated = Math.Round(tNillRated + Val(CurrDr.Item("Tr_TaxableAmt").ToString), 2)
            End If
        Loop
        CurrDr.Close()

        strSQL = "SELECT * FROM Print_File WHERE VTYpe='CREDIT NOTE' And Bill_Series='SR' And Cn_ClConv='Y' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Tr_Igst=0 AND Tr_Canc<>'Y' And Bill_Series='SR' And Cn_ClConv='Y' ORDER BY VchrDt,VchrNo "
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read = True
            TaxType = CurrDr.Item("Cn_LC").ToString
            If TaxType = "C" Or TaxType = "L" Then
                tNillRated = Math.Round(tNillRated - Val(CurrDr.Item("Tr_TaxableAmt").ToString), 2)
            End If
        Loop
        CurrDr.Close()

    End Sub
    ''' <summary>
    ''' Reads the same rows as CalculateOutwardNilRated but keeps only lines whose Cn_LC is neither
    ''' 'C' nor 'L'. The two totals therefore never share a line.
    ''' </summary>
    Private Sub CalculateOutwardOtherRated()
        tOtherRated = 0
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        strSQL = "SELECT * FROM Print_File WHERE VType='SALE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Tr_IGST=0 AND Tr_Canc<>'Y' ORDER BY VchrDt,VchrNo "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read = True
            TaxType = CurrDr.Item("Cn_LC").ToString
            ' The empty Then branch skips C and L lines; everything else, blank codes included,
            ' goes to tOtherRated. With lines coded C 500, L 400 and blank 250, tOtherRated gets
            ' only the 250.
            If TaxType = "C" Or TaxType = "L" Then
            Else
                tOtherRated = Math.Round(tOtherRated + Val(CurrDr.Item("Tr_TaxableAmt").ToString), 2)
            End If
        Loop
        CurrDr.Close()

        strSQL = "SELECT * FROM Print_File WHERE VTYpe='CREDIT NOTE' And Bill_Series='SR' And Cn_ClConv='Y' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Tr_Igst=0 AND Tr_Canc<>'Y' ORDER BY VchrDt,VchrNo "
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read = True
            TaxType = CurrDr.Item("Cn_LC").ToString
            If TaxType = "C" Or TaxType = "L" Then
            Else
                tOtherRated = Math.Round(tOtherRated - Val(CurrDr.Item("Tr_TaxableAmt").ToString), 2)
            End If
        Loop
        CurrDr.Close()

    End Sub
    ''' <summary>
    ''' Sums the IGST, SGST and CGST columns of every uncancelled purchase invoice coded C or L in
    ''' the range, adding all three heads for each row whatever its code and rounding each step to
    ''' two decimals. Purchase returns are not subtracted here; TaxReverce totals them separately.
    ''' </summary>
    Private Sub CalculateInputTaxCredit()
        Dim Rno As Integer

        Rno = 0
        tInputIGST = 0
        tInputCGST = 0
        tInputSGST = 0

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        strSQL = "SELECT VchrDt,Bill_Series,VchrNo,Pr_Name,Pr_GSTNo,Cn_Net,Cn_IgstTaxableAmt,Cn_IgstAmt,Cn_SgstTaxableAmt,Cn_SgstAmt,Cn_CgstTaxableAmt,Cn_CgstAmt,Cno,Cn_LC " &
               "FROM Cons_Party WHERE VType='PURCHASE INVOICE' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' ORDER BY VchrDt,VchrNo "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read = True
            TaxType = CurrDr.Item("Cn_LC").ToString
            If TaxType = "C" Or TaxType = "L" Then
                Dim IgstAmt As String = CurrDr.Item("Cn_IgstAmt").ToString
                tInputIGST = Math.Round(tInputIGST + Val(CurrDr.Item("Cn_IgstAmt").ToString), 2)
                tInputSGST = Math.Round(tInputSGST + Val(CurrDr.Item("Cn_SgstAmt").ToString), 2)
                tInputCGST = Math.Round(tInputCGST + Val(CurrDr.Item("Cn_CgstAmt").ToString), 2)
                Rno = Rno + 1

            End If
        Loop
        CurrDr.Close()
    End Sub
    ''' <summary>
    ''' Totals purchase-return debit notes (Bill_Series PR, Cn_ClConv Y) in the range. As in
    ''' CalculateOutwardTax, L rows add to the SGST and CGST reversal and every other code adds to
    ''' IGST. An I-coded return therefore reduces the IGST net that includes imports.
    ''' </summary>
    Private Sub TaxReverce()
        Dim cLC, BillNo As String
        Dim tRev As Double

        tIgstRev = 0
        tSgstRev = 0
        tCgstRev = 0

        strSQL = "SELECT VchrDt,VType,Bill_Series,VchrNo,Pr_Name,Pr_GSTNo,Cn_Net,Cn_IgstTaxableAmt,Cn_IgstAmt,Cn_SgstTaxableAmt,Cn_SgstAmt,Cn_CgstTaxableAmt,Cn_CgstAmt,Cno,Cn_LC,Cn_Net " &
        "FROM Cons_Party WHERE VTYpe='DEBIT NOTE' And Bill_Series='PR'  And Cn_ClConv='Y' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' ORDER BY VchrDt,VchrNo "
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read = True
            cLC = CurrDr.Item("Cn_LC").ToString
            BillNo = CurrDr.Item("VchrNo").ToString
            Dim cVType As String = CurrDr.Item("VType").ToString
            Dim net As Double = CurrDr.Item("Cn_Net").ToString
            If cLC = "L" Then
                tRev = Val(CurrDr.Item("Cn_SgstAmt").ToString)
                tSgstRev = Math.Round(tSgstRev + Val(CurrDr.Item("Cn_SgstAmt").ToString), 2)
                tCgstRev = Math.Round(tCgstRev + Val(CurrDr.Item("Cn_CgstAmt").ToString), 2)
            Else
                tIgstRev = Math.Round(tIgstRev + Val(CurrDr.Item("Cn_IgstAmt").ToString), 2)
            End If
        Loop
        CurrDr.Close()
    End Sub

    Private Sub CalculateImportPurchase()
        tImportTax = 0
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        strSQL = "SELECT VchrDt,Bill_Series,VchrNo,Pr_Name,Pr_GSTNo,Cn_Net,Cn_IgstTaxableAmt,Cn_IgstAmt,Cn_SgstTaxableAmt,Cn_SgstAmt,Cn_CgstTaxableAmt,Cn_CgstAmt,Cno,Cn_LC " &
            "FROM Cons_Party WHERE VType='PURCHASE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And CN_LC='I' And Cn_Canc<>'Y' ORDER BY VchrDt,VchrNo "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read = True
            tImportTax = Math.Round(tImportTax + Val(CurrDr.Item("Cn_IgstAmt").ToString), 2)
        Loop
        CurrDr.Close()
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
    End Sub
    ''' <summary>
    ''' Reads the Taxable0 amount of purchase invoices where it is non-zero and splits it by code: L
    ''' into tNilRateLocal, C into tNilRateCentral, and any other code dropped. These sums are not
    ''' rounded as they grow.
    ''' </summary>
    Private Sub CalculateInwardNilRated()
        Dim cLC As String

        tNilRateLocal = 0
        tNilRateCentral = 0

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        strSQL = "SELECT Taxable0,Cno,Cn_LC " &
            "FROM Cons_Party WHERE VTYpe='PURCHASE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' And Taxable0<>0 ORDER BY VchrDt,VchrNo "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read = True
            cLC = CurrDr.Item("Cn_LC").ToString
            If cLC = "L" Then tNilRateLocal = tNilRateLocal + Val(CurrDr.Item("Taxable0").ToString)
            If cLC = "C" Then tNilRateCentral = tNilRateCentral + Val(CurrDr.Item("Taxable0").ToString)
        Loop
        CurrDr.Close()

        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()

    End Sub
    ''' <summary>
    ''' Treats a purchase invoice with an empty Pr_GSTNo as non-GST. L rows add their SGST taxable
    ''' amount and C rows their IGST taxable amount; other codes are dropped. A NULL Pr_GSTNo does
    ''' not match = '' in SQL, so such rows are not counted.
    ''' </summary>
    Private Sub CalculateNonGSTPurchase()
        Dim cLC As String

        tNonGSTLocal = 0
        tNonGSTCentral = 0

        strSQL = "SELECT VchrDt,Bill_Series,VchrNo,Pr_Name,Pr_GSTNo,Cn_Net,Cn_IgstTaxableAmt,Cn_IgstAmt,Cn_SgstTaxableAmt,Cn_SgstAmt,Cn_CgstTaxableAmt,Cn_CgstAmt,Cno,Cn_LC " &
            "FROM Cons_Party WHERE VTYpe='PURCHASE INVOICE'  And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Cn_Canc<>'Y' And Pr_GSTNo='' ORDER BY VchrDt,VchrNo "
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read = True
            cLC = CurrDr.Item("Cn_LC").ToString
            If cLC = "L" Then
                tNonGSTLocal = tNonGSTLocal + Val(CurrDr.Item("Cn_SgstTaxableAmt").ToString)
            End If
            If cLC = "C" Then
                tNonGSTCentral = tNonGSTCentral + Val(CurrDr.Item("Cn_IgstTaxableAmt").ToString)
            End If
        Loop
        CurrDr.Close()

        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
    End Sub
    Private Sub releaseObject(ByVal obj As Object)
        Try

            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Dim App As Microsoft.Office.Interop.Excel.Application
        Dim WkBk As Microsoft.Office.Interop.Excel.Workbook
        Dim WkSht As Microsoft.Office.Interop.Excel.Worksheet
        Dim RngF As Microsoft.Office.Interop.Excel.Range

        App = New Microsoft.Office.Interop.Excel.Application
        If App Is Nothing Then
            MessageBox.Show("Excel is not properly installed!!")
            Return
        End If

        Dim oMissing As Object = System.Reflection.Missing.Value
        WkBk = App.Workbooks.Add(oMissing)

        WkSht = WkBk.Sheets("sheet1")    'name of the sheet to be updated
        WkSht.Cells(4, 2) = ""
        WkSht.Cells(4, 3) = "Student1"
        WkSht.Cells(4, 4) = "Student2"
        WkSht.Cells(4, 5) = "Student3"
        WkSht.Cells(5, 2) = "Term1"
        WkSht.Cells(5, 3) = "80"
        WkSht.Cells(5, 4) = "65"
        WkSht.Cells(5, 5) = "45"
        WkSht.Cells(6, 2) = "Term2"
        WkSht.Cells(6, 3) = "78"
        WkSht.Cells(6, 4) = "72"
        WkSht.Cells(6, 5) = "60"
        WkSht.Cells(7, 2) = "Term3"
        WkSht.Cells(7, 3) = "82"
        WkSht.Cells(7, 4) = "80"
        WkSht.Cells(7, 5) = "65"
        WkSht.Cells(8, 2) = "Term4"
        WkSht.Cells(8, 3) = "75"
        WkSht.Cells(8, 4) = "82"
        WkSht.Cells(8, 5) = "68"
        WkSht.Cells(9, 2) = "Total"
        WkSht.Cells(9, 3) = "315"
        WkSht.Cells(9, 4) = "299"
        WkSht.Cells(9, 5) = "238"

        RngF = WkSht.Range("b2", "e3")
        RngF.Merge()
        RngF = WkSht.Range("b2", "e3")
        RngF.FormulaR1C1 = "MARK LIST"
        RngF.HorizontalAlignment = 3
        RngF.VerticalAlignment = 3
        RngF.Interior.Color() = System.Drawing.ColorTranslator.ToOle(Color.Yellow)
        RngF.Font.Color() = System.Drawing.ColorTranslator.ToOle(Color.Red)
        RngF.Font.Size() = 20

        RngF = WkSht.Range("b4", "e4")
        RngF.Font.Bold() = True

        RngF = WkSht.Range("b9", "e9")
        RngF.Font.Bold() = True

        RngF = WkSht.Range("b2", "e9")
        RngF.BorderAround(Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous, Microsoft.Office.Interop.Excel.XlBorderWeight.xlMedium, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)

        WkBk.SaveAs("d:\csharp.net-informations.xls", Microsoft.Office.Interop.Excel.XlFileFormat.xlWorkbookNormal, oMissing, oMissing, oMissing, oMissing, Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlExclusive, oMissing, oMissing, oMissing, oMissing, oMissing)

        WkBk.Close(True, oMissing, oMissing)
        App.Quit()

        releaseObject(App)
        releaseObject(WkBk)
        releaseObject(WkSht)

        '---------------- The new sheet creation--------------------
        Dim sheets As Microsoft.Office.Interop.Excel.Sheets = WkBk.Worksheets
        Dim newSheet As Microsoft.Office.Interop.Excel.Worksheet = CType(sheets.Add(sheets(1), System.Type.Missing, System.Type.Missing, System.Type.Missing), Microsoft.Office.Interop.Excel.Worksheet)
        newSheet.Name = "newsheet"
        newSheet.Cells(1, 1) = "New sheet content"

        MessageBox.Show("File created !")
    End Sub
    ''' <summary>
    ''' Copies the grid into a DataTable and then, cell by cell, into a new Excel workbook. It saves
    ''' the workbook as Gstr3B.xls in Excel's default folder and opens it for the user. A grid with
    ''' no columns or no rows exits before Excel is started.
    ''' </summary>
    Private Sub btxExcel_Click(sender As Object, e As EventArgs) Handles btxExcel.Click

        If dgvGSTR.Columns.Count = 0 Then Exit Sub
        If dgvGSTR.Rows.Count = 0 Then Exit Sub

        Dim DataSet As New DataSet()
        Dim DataRow As DataRow
        Dim ColumnHead As String

        '---------------- Add table to Dataset ------------
        DataSet.Tables.Add()
        '--------------- Add Columns ------------------
        For i As Integer = 0 To dgvGSTR.ColumnCount - 1
            ColumnHead = dgvGSTR.Columns(i).HeaderText
            ' Header texts become the DataTable column names and serve only for lookup below, not
            ' as sheet content. A repeated non-empty header text makes Add throw.
            DataSet.Tables(0).Columns.Add(dgvGSTR.Columns(i).HeaderText)
        Next
        '-------------- Now add Rows --------------------
        For i As Integer = 0 To dgvGSTR.RowCount - 1
            DataRow = DataSet.Tables(0).NewRow
            For j As Integer = 0 To dgvGSTR.Columns.Count - 1
                DataRow(j) = dgvGSTR.Rows(i).Cells(j).Value
            Next j
            DataSet.Tables(0).Rows.Add(DataRow)
        Next i

        Dim ExcelApp As Microsoft.Office.Interop.Excel.Application
        Dim ExcelWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim ExcelWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim cDataTable As DataTable = DataSet.Tables(0)

        ' CreateObject starts a new Excel instance by late binding; the typed variables then hold
        ' its new workbook and first sheet.
        ExcelApp = CreateObject("Excel.Application")
        ExcelWorkBook = ExcelApp.Workbooks.Add(Type.Missing)
        ExcelWorkSheet = ExcelWorkBook.Worksheets(1)

        Dim dr As DataRow
        Dim ColNo As Integer = 0
        Dim RowNo As Integer = 0
        ' Rows are written from sheet row 2, leaving row 1 empty, and columns from 1. Grid cell
        ' (0, 0) lands in A2 and grid cell (3, 2) in C5. Each assignment is a separate call into
        ' Excel.
        For Each dr In cDataTable.Rows
            RowNo = RowNo + 1
            ColNo = 0
            For Each dc As DataColumn In cDataTable.Columns
                ColNo = ColNo + 1
                ' ExcelApp.Cells addresses the active sheet, which is the first sheet of the
                ' workbook just added.
                ExcelApp.Cells(RowNo + 1, ColNo) = dr(dc.ColumnName)
            Next
        Next
        ExcelWorkSheet.Columns.AutoFit()

        ' DefaultFilePath is the folder Excel offers for saving, so every run targets the same
        ' file name there and a new run replaces the previous file.
        Dim cExcelFileName As String = System.IO.Path.Combine(ExcelApp.DefaultFilePath, "Gstr3B.xls")

        Dim blnFileOpen As Boolean = False
        Try
            Dim fileTemp As System.IO.FileStream = System.IO.File.OpenWrite(cExcelFileName)
            fileTemp.Close()
        Catch ex As Exception
            blnFileOpen = False
        End Try

        ' The file sits in Excel's default folder, where Excel saves a bare name, so the old copy
        ' is removed before SaveAs. If it is open elsewhere, Delete throws and the Catch asks for
        ' a new name.
        Try
            If System.IO.File.Exists(cExcelFileName) = True Then
                System.IO.File.Delete(cExcelFileName)
            End If
            ExcelWorkBook.SaveAs(cExcelFileName)
        Catch ex As Exception
            MsgBox("The file name : " & cExcelFileName & " is already open. Please enter new name.")
            ' The name typed here goes to SaveAs as given, and the Open below uses the same name.
            cExcelFileName = InputBox("Enter File Name")
            ExcelWorkBook.SaveAs(cExcelFileName)
        End Try

        ' Opens the saved file and makes Excel visible, handing the workbook to the user; the
        ' Excel instance is left running.
        ExcelApp.Workbooks.Open(cExcelFileName)
        ExcelApp.Visible = True

    End Sub
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes the shared connection if a Calculate method left it open.
    ''' </summary>
    Private Sub frmGSTR3B_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
    End Sub

    ''' <summary>
    ''' Text cell that draws the value of its row's LeftColumn cell, centred across every column
    ''' from LeftColumn to RightColumn. Each cell in the span paints its own background and bottom
    ''' line, and only the RightColumn cell adds the right edge, so the span reads as one cell with
    ''' no inner borders.
    ''' </summary>
    Public Class HMergedCell
        Inherits DataGridViewTextBoxCell

        Private m_nLeftColumn As Integer = 0
        Private m_nRightColumn As Integer = 0

        Public Property LeftColumn() As Integer
            Get
                Return m_nLeftColumn
            End Get
            Set(ByVal value As Integer)
                m_nLeftColumn = value
            End Set
        End Property

        Public Property RightColumn() As Integer
            Get
                Return m_nRightColumn
            End Get
            Set(ByVal value As Integer)
                m_nRightColumn = value
            End Set
        End Property

        ''' <summary>
        ''' Every cell in the span works out the same merged rectangle: it sums the widths from
        ''' LeftColumn to RightColumn and moves its left edge back by the widths of the span cells
        ''' before it. With widths 100, 80 and 120, the merged width is 300 and the middle cell
        ''' starts its rectangle 100 pixels left of its own bounds, so all three place the text at
        ''' the same spot.
        ''' </summary>
        Protected Overloads Overrides Sub Paint(ByVal graphics As System.Drawing.Graphics, ByVal clipBounds As System.Drawing.Rectangle, ByVal cellBounds As System.Drawing.Rectangle, ByVal rowIndex As Integer, ByVal cellState As System.Windows.Forms.DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As System.Windows.Forms.DataGridViewCellStyle, ByVal advancedBorderStyle As System.Windows.Forms.DataGridViewAdvancedBorderStyle, ByVal paintParts As System.Windows.Forms.DataGridViewPaintParts)
            Try

                Dim nColIndex As Integer = Me.ColumnIndex - m_nLeftColumn
                Dim CellPen As Pen = Pens.Black

                'Paint the cell background and its border. 
                graphics.FillRectangle(SystemBrushes.Control, cellBounds)
                graphics.DrawLine(SystemPens.ControlDark, cellBounds.Left, cellBounds.Bottom - 1, cellBounds.Right, cellBounds.Bottom - 1)
                If Me.ColumnIndex = m_nRightColumn Then graphics.DrawLine(SystemPens.ControlDark, cellBounds.Right - 1, cellBounds.Top, cellBounds.Right - 1, cellBounds.Bottom)

                'Variables for string Format. 
                Dim rectNameF As RectangleF = RectangleF.Empty
                Dim stringFormatName As StringFormat = New StringFormat()
                stringFormatName.Alignment = StringAlignment.Center
                stringFormatName.LineAlignment = StringAlignment.Center
                ' Text too long for the merged width is cut with an ellipsis.
                stringFormatName.Trimming = StringTrimming.EllipsisCharacter

                'Calculate the width of the merged cell. 
                Dim ii As Integer

                Dim nMergedCellWidth As Integer = 0
                For ii = m_nLeftColumn To m_nRightColumn
                    nMergedCellWidth = nMergedCellWidth + Me.OwningRow.Cells(ii).Size.Width
                Next

                Dim nCurCellWidth As Integer = 0
                For ii = m_nLeftColumn To Me.ColumnIndex - 1
                    nCurCellWidth = nCurCellWidth + Me.OwningRow.Cells(ii).Size.Width
                Next

                'Paint the merged cell content. 
                Dim NameStrCell As String = Me.OwningRow.Cells(m_nLeftColumn).Value.ToString()
                rectNameF = New RectangleF(cellBounds.Left - nCurCellWidth, cellBounds.Top, nMergedCellWidth, cellBounds.Height)
                ' The text uses a fixed Arial 10 font rather than the font from cellStyle.
                Using NameFont As Font = New Font("Arial", 10, FontStyle.Regular)
                    graphics.DrawString(NameStrCell, NameFont, Brushes.Black, rectNameF, stringFormatName)
                End Using
                stringFormatName.Dispose()

            Catch ex As Exception
                Trace.WriteLine(ex.ToString())
            End Try
        End Sub
    End Class
End Class
