' Collects a date range, and optionally a party or item code, validates the dates against the
' financial year and then opens a report viewer for the report named in the shared ReportName.
' Dates live both as "dd/MM/yyyy" text and in date pickers; each picker's ValueChanged rewrites
' its text box, so code that sets a picker also normalises the text. When OK is pressed,
' cmdOk_Click re-parses both texts, builds database-specific date literals in the shared
' FromDateString and ToDateString, and empties Tempfile on TCn. For the ABC and XYZ report names
' it then fills TempFile with per-party or per-item totals before FireReport opens rptViewer.
' BackgroundWorker1 only animates ProgressBar1 alongside this work and takes no part in the report
' itself.
Imports System.Data.OleDb

Public Class frmGetDates
    Dim dr1 As OleDbDataReader
    Dim dr2 As OleDbDataReader
    ''' <summary>
    ''' Scratch pieces for turning a "dd/MM/yyyy" text into a string DateValue can parse; the load
    ''' and OK handlers reuse them, so their contents are only meaningful right after those steps.
    ''' </summary>
    Dim d1, d2, d3, NewDt As String
    Dim nD1 As Date
    ''' <summary>
    ''' Start instant that Timer1_Tick subtracts from the current time to show elapsed time.
    ''' </summary>
    Dim Inicio As Date
    Dim CurrentRow As Integer
    Dim CurrentCol As Integer
    ''' <summary>
    ''' rName is captured from the shared ReportName at load and decides which branch cmdOk_Click
    ''' runs.
    ''' </summary>
    Dim cVType, cRType, rName, rType As String
    Dim nBalance As Double
    Dim xLedCode, xLedName, Dis2Vat, Dis2AP, NotPrint As String
    Private WithEvents bnd As BindingSource
    ''' <summary>
    ''' Reports each value from 0 to 100 as a percentage, one every 100 ms, so the bar takes about
    ''' ten seconds to fill. ReportProgress needs WorkerReportsProgress enabled on the component, or
    ''' it throws.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim i As Integer
        For i = 0 To 100
            BackgroundWorker1.ReportProgress(i)
            'This code is only to slow the operation down.
            System.Threading.Thread.Sleep(100)
        Next i
    End Sub

    ''' <summary>
    ''' Raised on the UI thread, so the bar can be set here; each value must lie between the bar's
    ''' Minimum and Maximum, or the assignment throws.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        'Update the progress bar.
        ProgressBar1.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' Runs when the counting loop ends, whether or not the report is ready by then.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        'Set the progress bar to 0.
        ProgressBar1.Value = 0
    End Sub
    ''' <summary>
    ''' Resets the shared DirectPrint and ItemRawFinish values, fits the form to the screen, and
    ''' seeds the range from FinStart to today.
    ''' </summary>
    Private Sub frmGetDates_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DirectPrint = False
        ItemRawFinish = "Z"
        ' When ScreenResOK is not True, the form is not maximised; it sizes itself to its controls
        ' and scrolls instead.
        If ScreenResOK = True Then
            Call Center_Form()
        Else
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        End If
        cVType = VchrType
        rType = ReportType
        rName = ReportName
        ' Formatting FinStart and Now as "dd/MM/yyyy" gives day, month and year at fixed
        ' positions, which the splitting below depends on.
        txtFromDate.Text = Format(FinStart, "dd/MM/yyyy")
        txtToDate.Text = Format(Now, "dd/MM/yyyy")
        ' Characters 1-2 are the day, 4-5 the month and 7-10 the year. They are rejoined as
        ' day/month/year, or as month/day/year when SysDateFormate is "A", so DateValue reads them
        ' in the order the machine expects. DateValue throws if the result is not a valid date.
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        ' Setting Value raises dtpFromDate_ValueChanged, which writes the text back in
        ' "dd/MM/yyyy" form.
        dtpFromDate.Value = DateValue(NewDt)
        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpToDate.Value = DateValue(NewDt)
        rName = ReportName
        txtFromDate.Focus()
        txtFromDate.SelectAll()
    End Sub

    ''' <summary>
    ''' Maximises the form and centres Panel1 within the working area less 10% of its height. For a
    ''' working area 1000 px high, screenHeight is 900, so the panel centres on 450 rather than 500.
    ''' </summary>
    Sub Center_Form()
        Dim screenWidth As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        Dim screenHeight As Integer = Screen.PrimaryScreen.WorkingArea.Size.Height - Screen.PrimaryScreen.WorkingArea.Size.Height * 0.1
        Me.WindowState = FormWindowState.Maximized
        Panel1.Left = CInt((screenWidth - Panel1.Width) / 2)
        Panel1.Top = CInt((screenHeight - Panel1.Height) / 2)
    End Sub

    ''' <summary>
    ''' Shows elapsed time as minutes:seconds:milliseconds without zero padding. For 65.03 seconds
    ''' this is "1:5:30"; Minutes is only the minutes part of the TimeSpan, so whole hours drop out.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Diferenca As TimeSpan = DateTime.Now.Subtract(Inicio)
        Label1.Text = Diferenca.Minutes.ToString & ":" & Diferenca.Seconds.ToString & ":" & Diferenca.Milliseconds
    End Sub

    ''' <summary>
    ''' Keeps the text in step with the picker, both when the user picks a date and when code
    ''' assigns Value.
    ''' </summary>
    Private Sub dtpFromDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFromDate.ValueChanged
        txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub dtpToDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' On Enter, ConvertDate reads the typed text and leaves its results in the shared ReturnDate
    ''' and xValidDate. The text box shows ReturnDate even when the date later proves invalid.
    ''' </summary>
    Private Sub txtFromDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtFromDate.Text)
            txtFromDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpFromDate.Value = CDate(xValidDate)
            Else
                MsgBox("Eh? Error in date.")
                txtFromDate.Focus()
                Exit Sub
            End If
            ' A date outside FinStart to FinEnd shows a warning and keeps the caret here instead
            ' of moving on to the To date.
            If dtpFromDate.Value < FinStart Or dtpFromDate.Value > FinEnd Then
                MsgBox("Crossing Financial Year Limitations. Please Check?")
                Exit Sub
            Else
                txtToDate.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same Enter handling as the From date. When the date is within the financial year, focus
    ''' moves to the party code if GetParty is "Y" and to OK otherwise.
    ''' </summary>
    Private Sub txtToDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtToDate.Text)
            txtToDate.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpToDate.Value = CDate(xValidDate)
            Else
                MsgBox("Eh? Error in date.")
                txtToDate.Focus()
                Exit Sub
            End If
            If dtpToDate.Value < FinStart Or dtpToDate.Value > FinEnd Then
                MsgBox("Crossing Financial Year Limitations. Please Check?")
            Else
                If GetParty = "Y" Then
                    txtLCode.Focus()
                Else
                    cmdOk.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' On Enter with an empty code, masParty opens as a lookup dialog with ProcedureName "PHELP"
    ''' and an empty FilterCode, and the chosen code comes back through the shared LCode.
    ''' ProcedureName is cleared once the dialog closes.
    ''' </summary>
    Private Sub txtLCode_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLCode.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtLCode.Text = "" Then
                ProcedureName = "PHELP"
                FilterCode = ""
                Using frm As New masParty
                    frm.ShowDialog()
                End Using
                txtLCode.Text = LCode
                ProcedureName = ""
            End If
            ' OleDb binds parameters by position, so the "@Pr_Code" name is ignored; what matters
            ' is that it fills the single "?".
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("Select Pr_Code,Pr_Name FROM Party_Detail WHERE Pr_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", txtLCode.Text)
            CurrDr = CurrCmd.ExecuteReader
            ' When the code is found, the stored code and name replace the typed text and focus
            ' moves to OK. When it is not found, the code is cleared and focus goes to the name
            ' box.
            If CurrDr.HasRows = True Then
                CurrDr.Read()
                txtLCode.Text = CStr(CurrDr.Item("Pr_Code"))
                txtLName.Text = Replace(CurrDr.Item("Pr_Name").ToString, "'", "''")
                CurrDr.Close()
                cmdOk.Focus()
            Else
                MessageBox.Show("No Code Exist")
                txtLCode.Clear()
                txtLName.Focus()
            End If
        End If
        ' Escape skips the party lookup and goes straight to OK.
        If e.KeyChar = Chr(27) Then
            cmdOk.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Item counterpart of the party lookup: an empty code opens masItem with ProcedureName
    ''' "IHELP", the choice comes back through the shared ICode, and the code is then checked
    ''' against Item_Mas.
    ''' </summary>
    Private Sub txtICode_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtICode.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtICode.Text = "" Then
                ProcedureName = "IHELP"
                Using frm As New masItem
                    frm.ShowDialog()
                End Using
                txtICode.Text = ICode
                ProcedureName = ""
            End If
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDbCommand("Select Itm_Code,Itm_Name FROM Item_Mas WHERE Itm_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Itm_Code", txtICode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                CurrDr.Read()
                txtICode.Text = CStr(CurrDr.Item("Itm_Code"))
                txtIName.Text = Replace(CStr(CurrDr.Item("Itm_Name")), "'", "''")
                CurrDr.Close()
                cmdOk.Focus()
            Else
                MessageBox.Show("No Code Exist")
                txtICode.Clear()
                txtIName.Focus()
            End If
        End If
        If e.KeyChar = Chr(27) Then
            cmdOk.Focus()
        End If
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the text length is checked here; a 10-character text matches the "dd/MM/yyyy" shape,
    ''' and DateValue below throws if the text still is not a valid date.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        strSQL = ""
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
        DateTimeEvent()
        ' Re-parses both texts, so a date typed without pressing Enter is still used, and the
        ' pickers hold exactly what the text boxes show.
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpFromDate.Value = DateValue(NewDt)
        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtpToDate.Value = DateValue(NewDt)
        ' SQL Server paths get quoted 'MM/dd/yyyy' literals. Other databases get the date's text
        ' wrapped in DateValue('...') so the database parses it itself. Both strings are pasted
        ' directly into the queries built below.
        If DatabaseType = "SQL" Or DatabaseType = "SQLEXPRESS" Then
            FromDate = Format(dtpFromDate.Value.Date, "MM/dd/yyyy")
            ToDate = Format(dtpToDate.Value.Date, "MM/dd/yyyy")
            FromDateString = "'" & FromDate & "'"
            ToDateString = "'" & ToDate & "'"
        Else
            FromDate = CStr(DateValue(CStr(dtpFromDate.Value)))
            ToDate = CStr(DateValue(CStr(dtpToDate.Value)))
            FromDateString = "DateValue('" & FromDate & "')"
            ToDateString = "DateValue('" & ToDate & "')"
        End If
        ' dFromDate and dToDate keep the range as Date values; the analysis routines use them to
        ' format the report titles.
        dFromDate = dtpFromDate.Value
        dToDate = dtpToDate.Value
        ' Tempfile is emptied before any branch runs, so a report that adds no rows reads an empty
        ' table.
        If TCn.State = ConnectionState.Closed Then TCn.Open()
        CurrCmd = New OleDbCommand("Delete from Tempfile", TCn)
        CurrCmd.ExecuteNonQuery()
        FORMULA = ""
        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        ' Starts the progress animation, which runs alongside the synchronous work below.
        ' RunWorkerAsync throws if the worker is still running from an earlier press.
        BackgroundWorker1.RunWorkerAsync()
        LCode = txtLCode.Text
        ' The ABC report names fill TempFile per party, the item ABC and XYZ names fill it per
        ' item, and "DAYBK" only sets strSQL to the Party_Ledger rows in the range. Any other name
        ' reaches FireReport with strSQL empty.
        If rName = "ABCSALE ANALYSIS" Or rName = "ABCPURCHASE ANALYSIS" Then
            Call AbcAnalysis()
        ElseIf rName = "ITMABC ANALYSIS" Or rName = "ITMXYZ ANALYSIS" Then
            Call ItemAbcAnalysis()
        ElseIf rName = "DAYBK" Then
            strSQL = "SELECT * FROM Party_Ledger" & " WHERE Vchrdt >= " & FromDateString & " And Vchrdt <= " & ToDateString & " "
        End If
        Call FireReport()
        Me.Close()
        ' When the shared FormClose flag is True, the default rptViewer instance is closed too.
        If FormClose = True Then
            rptViewer.Close()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Writes rName back to the shared ReportName, then opens a new rptViewer as an MDI child of
    ''' MainForm.
    ''' </summary>
    Private Sub FireReport()
        If rName = "CWIWD" Or rName = "CWIWS" Or rName = "CWPWD" Or rName = "CWPWS" Or rName = "PWIWSALE" Or rName = "PWIWCONS" Or rName = "IWPWDET" Or rName = "IWPWCONS" Then
        End If
        ReportName = rName
        Dim rwin As New rptViewer
        rwin.MdiParent = MainForm
        rwin.Show()
    End Sub
    ''' <summary>
    ''' Sums each party's invoice amounts in the date range and writes one TempFile row per party
    ''' whose total is above zero. Group "005" with debit amounts on SALE INVOICE is used for sales,
    ''' and group "006" with credit amounts on PURCHASE INVOICE for purchases.
    ''' </summary>
    Private Sub AbcAnalysis()
        Dim grpCode As String = ""
        Dim Code, Name, City As String
        Dim Sale, SAmt As Double
        Dim Y1 As String = "-"
        If rName = "ABCSALE ANALYSIS" Then
            grpCode = "005"
            Y1 = "ABC Analysis between dates " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy") & " (Sale)"
        ElseIf rName = "ABCPURCHASE ANALYSIS" Then
            grpCode = "006"
            Y1 = "ABC Analysis between dates " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy") & " (Purchase)"
        End If
        If TCn.State = ConnectionState.Closed Then TCn.Open()
        CurrCmd = New OleDbCommand("Delete From TempFile", TCn)
        CurrCmd.ExecuteNonQuery()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' With no party code, every party in the group that has a row in Ledger_Trn is listed in
        ' name order; otherwise only the entered party is listed, and only if it belongs to the
        ' group.
        If txtLCode.Text = "" Then
            CurrCmd = New OleDbCommand("Select Pr_Code,Pr_Name,City_Name from Party_Detail Where Grp_Code='" & grpCode & "' And Pr_Code In (SELECT Pr_Code FROM Ledger_Trn) Order by Pr_Name ", CurrConn)
        Else
            CurrCmd = New OleDbCommand("Select Pr_Code,Pr_Name,City_Name from Party_Detail Where Pr_Code=? And Grp_Code='" & grpCode & "' ", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", txtLCode.Text)
        End If
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read()
            Code = CStr(CurrDr.Item("Pr_Code"))
            Name = CurrDr.Item("Pr_Name").ToString
            City = CStr(CurrDr.Item("City_Name"))
            ' A party with no invoices in the range makes Sum return NULL. CDbl of DBNull throws,
            ' the Catch sets Sale to 0, and that party is skipped below.
            Try
                If grpCode = "005" Then
                    CurrCmd = New OleDbCommand("Select Sum(LD_Amtdr) from Party_Ledger Where Grp_Code='005' And Pr_Code=? And VType='SALE INVOICE' And Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & "", CurrConn)
                    CurrCmd.Parameters.AddWithValue("@Pr_Code", Code)
                    Sale = CDbl(CurrCmd.ExecuteScalar)
                End If
            Catch ex As Exception
                Sale = 0
            End Try
            Try
                If grpCode = "006" Then
                    CurrCmd = New OleDbCommand("Select Sum(LD_Amtcr) from Party_Ledger Where Grp_Code='006' And Pr_Code=? And VType='PURCHASE INVOICE' And Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & "", CurrConn)
                    CurrCmd.Parameters.AddWithValue("@Pr_Code", Code)
                    Sale = CDbl(CurrCmd.ExecuteScalar)
                End If
            Catch ex As Exception
                Sale = 0
            End Try
            ' Each row stores the company name and address, the party name and city, the total as
            ' text in TN1, and the report title in TFLD3.
            If Sale > 0 Then
                If TCn.State = ConnectionState.Closed Then TCn.Open()
                CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD0,TFLD1,TFLD2,TN1,TFLD3)Values(?,?,?,?,?,?)", TCn)
                CurrCmd.Parameters.AddWithValue("@Company_Name", CompName)
                CurrCmd.Parameters.AddWithValue("@TFLD0", CompAddress)
                CurrCmd.Parameters.AddWithValue("@TFLD1", Name)
                CurrCmd.Parameters.AddWithValue("@TFLD2", City)
                CurrCmd.Parameters.AddWithValue("@TN1", CStr(Sale))
                CurrCmd.Parameters.AddWithValue("@TFLD3", Y1)
                CurrCmd.ExecuteNonQuery()
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Lists items sold on SALE INVOICE rows of Print_File within the range, in name order, and
    ''' stores each one's total quantity and total value in TempFile. The ABC and XYZ names read the
    ''' same figures; only the title text differs.
    ''' </summary>
    Private Sub ItemAbcAnalysis()
        Dim Code, Name, Unit As String
        Dim Sale, SAmt As Double
        Dim Y1 As String = "-"
        If rName = "ITMABC ANALYSIS" Then
            Y1 = "ABC Analysis of Items between dates " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy") & " (Sale)"
        ElseIf rName = "ITMXYZ ANALYSIS" Then
            Y1 = "XYZ Analysis of Items between dates " & Format(dFromDate, "dd/MM/yyyy") & " and " & Format(dToDate, "dd/MM/yyyy") & " (Sale)"
        End If
        If TCn.State = ConnectionState.Closed Then TCn.Open()
        CurrCmd = New OleDbCommand("Delete From TempFile", TCn)
        CurrCmd.ExecuteNonQuery()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select Itm_Code,Itm_Name,Itm_Pack From Item_Mas Where Itm_Code In (SELECT Itm_Code FROM Print_File Where VType='SALE INVOICE' And Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") Order by Itm_Name ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read()
            Code = CurrDr.Item("Itm_Code").ToString
            Name = CurrDr.Item("Itm_Name").ToString
            Unit = CurrDr.Item("Itm_Pack").ToString
            ' Sale is the sum of Tr_Qiss. When an item has no matching rows, Sum gives NULL and
            ' CDbl throws, so the Catch sets it to 0.
            Try
                CurrCmd = New OleDbCommand("Select Sum(Tr_Qiss) From Print_File Where Itm_Code=? And VType='SALE INVOICE' And Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & "", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Itm_Code", Code)
                Sale = CDbl(CurrCmd.ExecuteScalar)
            Catch ex As Exception
                Sale = 0
            End Try
            ' SAmt is the sum of quantity times Tr_TrdCp. For lines of 3 units at 10 and 2 units
            ' at 15, Sale is 5 and SAmt is 60.
            Try
                CurrCmd = New OleDbCommand("Select Sum(Tr_Qiss*Tr_TrdCp) From Print_File Where Itm_Code=? And VType='SALE INVOICE' And Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & "", CurrConn)
                CurrCmd.Parameters.AddWithValue("@Itm_Code", Code)
                SAmt = CDbl(CurrCmd.ExecuteScalar)
            Catch ex As Exception
                SAmt = 0
            End Try
            ' A row is written when either total is positive, with the code, name and Itm_Pack
            ' unit as text and the quantity and value in TN1 and TN2.
            If SAmt > 0 Or Sale > 0 Then
                If TCn.State = ConnectionState.Closed Then TCn.Open()
                CurrCmd = New OleDbCommand("Insert into TempFile(Company_Name,TFLD0,TFLD1,TFLD2,TFLD3,TN1,TN2)Values(?,?,?,?,?,?,?)", TCn)
                CurrCmd.Parameters.AddWithValue("@Company_Name", CompName)
                CurrCmd.Parameters.AddWithValue("@TFLD0", CompAddress)
                CurrCmd.Parameters.AddWithValue("@TFLD1", Code)
                CurrCmd.Parameters.AddWithValue("@TFLD2", Name)
                CurrCmd.Parameters.AddWithValue("@TFLD3", Unit)
                CurrCmd.Parameters.AddWithValue("@TN1", Sale)
                CurrCmd.Parameters.AddWithValue("@TN2", SAmt)
                CurrCmd.ExecuteNonQuery()
            End If
        Loop
    End Sub
End Class
