' Edits one company's details for the current CompCode and FinYear. Load fills the fields and two
' date pickers from ParamFile, the first Branch row's logo and Setup_Box's state. Save writes them
' back to those tables over nCn and to MyCompany over a temp-data connection, then closes the
' form. The pickers and the dd/MM/yyyy text boxes are kept in step in both directions, and Save
' slices those texts by position, so both depend on that format. Enter moves focus from field to
' field in a fixed order.
Imports System.IO
Imports System.Data.OleDb
Imports System.Drawing.Imaging

Public Class utlCompanySetup
    ''' <summary>
    ''' nCn opens the company tables (CurrString) and nTCn the MyCompany table (TempDataString);
    ''' both are disposed in FormClosed.
    ''' </summary>
    Private nCn, nTCn As OleDbConnection
    Private pos As Integer
    Private xpath As String
    Private myName As String
    Private StringLen As Integer
    Private myValue As String
    Private Counter As Integer
    Private OtherBranchAdd As String
    Private FileName As String
    Private SourceFile As String
    Private DestinationFile As String
    Private FinalDestination As String
    Private xStateName As String
    Private DestinationDataPath As String
    Private ProdKey, ProdID, InstDate, FinishDate As String
    ''' <summary>
    ''' fillState runs first so CmbState is bound before its text is set from Setup_Box. The default
    ''' logo means LogoBox.Image is never Nothing when Save builds a Bitmap from it, even if the
    ''' Branch logo can't be read.
    ''' </summary>
    Private Sub frmCompanySetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sDay, sMonth, sYear, sDateText As String
        Dim Str1 As String = "" : Dim Str2 As String = "" : Dim Str3 As String = ""
        fillState()
        LogoBox.Image = My.Resources.noImage
        ' In a single-line If, every colon-joined statement after Else belongs to Else, so all
        ' three auto-size settings apply only when ScreenResOK is false.
        If ScreenResOK Then Center_Form() Else AutoScroll = True : AutoSize = True : AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink

        nCn = New OleDbConnection(CurrString)
        nTCn = New OleDbConnection(TempDataString)
        If nCn.State = ConnectionState.Closed Then nCn.Open()
        ' OleDb binds "?" placeholders by position, not by name, so the AddWithValue calls must
        ' stay in placeholder order. If(x, "") passes an empty string when CompCode or FinYear is
        ' Nothing.
        CurrCmd = New OleDbCommand("SELECT * FROM ParamFile WHERE Company_Code=? And Financial_Year=?", nCn)
        CurrCmd.Parameters.AddWithValue("@Company_Code", If(CompCode, ""))
        CurrCmd.Parameters.AddWithValue("@Financial_Year", If(FinYear, ""))
        CurrDr = CurrCmd.ExecuteReader
        ' With no ParamFile row, the fields and pickers keep their design-time values, but the
        ' state lookup below still runs.
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            txtCompCode.Text = CurrDr.Item("Company_Code").ToString
            txtCompany.Text = CurrDr.Item("Company_Name").ToString
            txtAddress.Text = CurrDr.Item("Company_Address").ToString
            txtCity.Text = CurrDr.Item("Company_City").ToString
            txtPin.Text = CurrDr.Item("Company_Pin").ToString
            txtPhone.Text = CurrDr.Item("Company_Phone").ToString
            txtFax.Text = CurrDr.Item("Company_Fax").ToString
            txtGSTNO.Text = CurrDr.Item("Company_GSTNO").ToString
            ' A DBNull date becomes "". Otherwise it is parsed and, on the next lines, rewritten
            ' as dd/MM/yyyy so the fixed Mid offsets further down line up.
            txtSTART_DATE.Text = If(IsDBNull(CurrDr.Item("Start_Date")), "", CStr(DateValue(CStr(CurrDr.Item("Start_Date")))))
            txtEND_DATE.Text = If(IsDBNull(CurrDr.Item("End_Date")), "", CStr(DateValue(CStr(CurrDr.Item("End_Date")))))
            If txtSTART_DATE.Text <> "" Then txtSTART_DATE.Text = Format(DateValue(txtSTART_DATE.Text), "dd/MM/yyyy")
            If txtEND_DATE.Text <> "" Then txtEND_DATE.Text = Format(DateValue(txtEND_DATE.Text), "dd/MM/yyyy")
            txtPAN.Text = CurrDr.Item("Company_PAN").ToString
            txtWeb.Text = CurrDr.Item("WebSite").ToString
            txtMail.Text = CurrDr.Item("EMail").ToString
            Me.ProdKey = CurrDr.Item("ProductKey").ToString
            Me.ProdID = CurrDr.Item("KeyValue").ToString
            Me.InstDate = CurrDr.Item("InstallDate").ToString
            Me.FinishDate = CurrDr.Item("FinishDate").ToString
            CurrDr.Close()

            ' No WHERE clause, so the logo comes from whichever Branch row the reader returns
            ' first.
            CurrCmd = New OleDbCommand("SELECT * From Branch", nCn)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                ' A DBNull or unreadable Logo_Pict throws on the cast or in Image.FromStream. The
                ' empty Catch then leaves the noImage default in place.
                Try
                    Dim Pic() As Byte = CurrDr("Logo_Pict")
                    Dim MemStr As New MemoryStream(Pic)
                    LogoBox.Image = Image.FromStream(MemStr)
                    LogoBox.SizeMode = PictureBoxSizeMode.StretchImage
                Catch ex As Exception
                End Try
            End If
            CurrDr.Close()

            ' This splits dd/MM/yyyy into day, month and year, then rebuilds it in the order
            ' DateValue expects. For "01/04/2023", "A" gives "04/01/2023" and any other value
            ' gives "01/04/2023".
            sDay = Mid$(txtSTART_DATE.Text, 1, 2)
            sMonth = Mid$(txtSTART_DATE.Text, 4, 2)
            sYear = Mid$(txtSTART_DATE.Text, 7, 4)
            sDateText = sMonth & "/" & sDay & "/" & sYear
            If SysDateFormate = "A" Then
                sDateText = sMonth & "/" & sDay & "/" & sYear
            Else
                sDateText = sDay & "/" & sMonth & "/" & sYear
            End If
            ' An empty txtSTART_DATE yields "//" (length 2), so the picker is left as it is.
            ' Setting a new value raises ValueChanged, which rewrites the text box in dd/MM/yyyy.
            If Len(sDateText) = 10 Then dtpStartDate.Value = DateValue(sDateText)

            sDay = Mid$(txtEND_DATE.Text, 1, 2)
            sMonth = Mid$(txtEND_DATE.Text, 4, 2)
            sYear = Mid$(txtEND_DATE.Text, 7, 4)
            If SysDateFormate = "A" Then
                sDateText = sMonth & "/" & sDay & "/" & sYear
            Else
                sDateText = sDay & "/" & sMonth & "/" & sYear
            End If

            ' For an empty end date the picker falls back to the current date instead, and
            ' ValueChanged then fills txtEND_DATE from it.
            If Len(sDateText) = 10 Then
                dtpEndDate.Value = DateValue(sDateText)
            Else
                dtpEndDate.Value = DateValue(CStr(Now))
            End If
            ' Only "Super User" and "ORGANISER" may change the company name; a new company's is
            ' typed in.
            If UserStatus = "Super User" Or UserStatus = "ORGANISER" Or ProcedureName = "ADD NEW COMPANY" Then
                txtCompany.ReadOnly = False
            Else
                txtCompany.ReadOnly = True
            End If
        End If
        ' Closing here also covers the no-row path, where the ParamFile reader is still open. On
        ' the other path it is already closed and this call has no effect.
        CurrDr.Close()
        ' The state is read even when no ParamFile row exists; with no Setup_Box row CmbState
        ' keeps its bound text.
        CurrCmd = New OleDbCommand("SELECT STATE FROM Setup_Box WHERE Company_Code=?", nCn)
        CurrCmd.Parameters.AddWithValue("@Company_Code", If(CompCode, ""))
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            CmbState.Text = CurrDr("STATE").ToString
        End If
        CurrDr.Close()
        nCn.Close()
    End Sub
    ''' <summary>
    ''' The panel is centred in the top 90% of the working area, so it sits a little above centre.
    ''' Example: a 1920×1040 area gives y = 936. A 1000×600 panel then gets Left 460 and Top 168,
    ''' with the Double results rounded on assignment to Integer.
    ''' </summary>
    Public Sub Center_Form()
        Dim x As Integer
        Dim y As Integer
        x = Screen.PrimaryScreen.WorkingArea.Size.Width
        y = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.1)

        Me.WindowState = FormWindowState.Maximized
        Panel1.Left = (x - Panel1.Width) / 2
        Panel1.Top = (y - Panel1.Height) / 2
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub utlCompanySetup_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If nCn IsNot Nothing Then nCn.Dispose()
        If nTCn IsNot Nothing Then nTCn.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the shared CurrConn rather than nCn and leaves it open. The combo is bound to the
    ''' table's DefaultView and shows State_Name, so CmbState.Text is a state name.
    ''' </summary>
    Private Sub fillState()
        Dim MyDs As DataSet
        Dim MyDa As OleDbDataAdapter
        Dim sSql As String = "Select State_Name FROM State_Mas Order By State_Name"
        CmbState.Items.Clear()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        MyDa = New OleDbDataAdapter(sSql, CurrConn)
        MyDs = New DataSet
        MyDa.Fill(MyDs, "State_Mas")
        CmbState.DataSource = MyDs.Tables("State_Mas").DefaultView
        CmbState.DisplayMember = "State_Name"
    End Sub
    ''' <summary>
    ''' CheckData must run first: it fills empty date texts with a placeholder, so the Mid slices
    ''' below always see a 10-character dd/MM/yyyy string.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim UsingDate As DateTime
        CheckData()
        Dim nStr, nYFile, nEYFile As String
        Dim ToDat As DateTime = Now
        UsingDate = ToDat.AddDays(30)
        txtCompany.Text = UCase(txtCompany.Text)
        Dim SYr, EYr As String
        ' The year strings come from the yyyy part of each text. Start text ending "/2023" and end
        ' text ending "/2024" give nStr "20232024" and, from characters 9–10, nYFile "2324".
        SYr = Mid$(txtSTART_DATE.Text, 7, 4)
        EYr = Mid$(txtEND_DATE.Text, 7, 4)
        nStr = SYr + EYr
        nYFile = Mid$(txtSTART_DATE.Text, 9, 2)
        nEYFile = Mid$(txtEND_DATE.Text, 9, 2)
        nYFile = nYFile + nEYFile

        Dim aa As String = String.Format("{0:MM/dd/yyyy}", dtpStartDate.Value.Date)
        Dim bb As String = String.Format("{0:MM/dd/yyyy}", dtpEndDate.Value.Date)
        ' Stores the chosen state in the shared myState as well as in Setup_Box below.
        myState = CmbState.Text
        Dim spYr As String = Format(dtpStartDate.Value, "yyyy")
        Dim epyr As String = Format(dtpEndDate.Value, "yyyy")

        If nCn.State = ConnectionState.Closed Then nCn.Open()
        ' Financial_Year is set to the new short year while the WHERE clause still matches the old
        ' FinYear, so the row is found even when the dates move it to another year. The 14th and
        ' 15th parameters bind to the WHERE placeholders by position.
        CurrCmd = New OleDbCommand("UPDATE ParamFile SET Company_Name=?,Company_Address=?,Company_City=?,Company_Pin=?,Company_Phone=?,Company_Fax=?,Company_GSTNO=?,START_DATE=?,END_DATE=?,Financial_Year=?,Company_PAN=?,Email=?,WebSite=? WHERE Company_Code=? And Financial_Year=? ", nCn)
        CurrCmd.Parameters.AddWithValue("@Company_Name", txtCompany.Text)
        CurrCmd.Parameters.AddWithValue("@Company_Address", txtAddress.Text)
        CurrCmd.Parameters.AddWithValue("@Company_City", txtCity.Text)
        CurrCmd.Parameters.AddWithValue("@Company_Pin", txtPin.Text)
        CurrCmd.Parameters.AddWithValue("@Company_Phone", txtPhone.Text)
        CurrCmd.Parameters.AddWithValue("@Company_Fax", txtFax.Text)
        CurrCmd.Parameters.AddWithValue("@Company_GSTNO", txtGSTNO.Text)
        ' The dates are sent as strings made with CStr, so their text follows the current
        ' culture's date format.
        CurrCmd.Parameters.AddWithValue("@START_DATE", CStr(dtpStartDate.Value.Date))
        CurrCmd.Parameters.AddWithValue("@END_DATE", CStr(dtpEndDate.Value.Date))
        CurrCmd.Parameters.AddWithValue("@Financial_Year", nYFile)
        CurrCmd.Parameters.AddWithValue("@Company_PAN", txtPAN.Text)
        CurrCmd.Parameters.AddWithValue("@Email", txtMail.Text)
        CurrCmd.Parameters.AddWithValue("@WebSite", txtWeb.Text)
        CurrCmd.Parameters.AddWithValue("@Company_Code", If(CompCode, ""))
        CurrCmd.Parameters.AddWithValue("@OldFinancial_Year", If(FinYear, ""))
        CurrCmd.ExecuteNonQuery()
        CurrCmd = New OleDbCommand("UPDATE Setup_Box SET STATE=? WHERE Company_Code=?", nCn)
        CurrCmd.Parameters.AddWithValue("@STATE", CmbState.Text)
        CurrCmd.Parameters.AddWithValue("@Company_Code", If(CompCode, ""))
        CurrCmd.ExecuteNonQuery()
        ' Updates every Branch row for the company code with the same contact details, keeping
        ' them in step with ParamFile.
        CurrCmd = New OleDbCommand("UPDATE Branch SET Company_Name=?,Company_Address=?,Company_City=?,Company_Pin=?,Company_Phone=?,Company_Fax=?,Company_GSTNO=?,Company_PAN=?,Email=?,WebSite=? WHERE Company_Code=? ", nCn)
        CurrCmd.Parameters.AddWithValue("@Company_Name", txtCompany.Text)
        CurrCmd.Parameters.AddWithValue("@Company_Address", txtAddress.Text)
        CurrCmd.Parameters.AddWithValue("@Company_City", txtCity.Text)
        CurrCmd.Parameters.AddWithValue("@Company_Pin", txtPin.Text)
        CurrCmd.Parameters.AddWithValue("@Company_Phone", txtPhone.Text)
        CurrCmd.Parameters.AddWithValue("@Company_Fax", txtFax.Text)
        CurrCmd.Parameters.AddWithValue("@Company_GSTNO", txtGSTNO.Text)
        CurrCmd.Parameters.AddWithValue("@Company_PAN", txtPAN.Text)
        CurrCmd.Parameters.AddWithValue("@Email", txtMail.Text)
        CurrCmd.Parameters.AddWithValue("@WebSite", txtWeb.Text)
        CurrCmd.Parameters.AddWithValue("@Company_Code", If(CompCode, ""))
        CurrCmd.ExecuteNonQuery()
        ' nTCn gets a new connection here, replacing the one made in Load.
        nTCn = New OleDbConnection(TempDataString)
        If nTCn.State = ConnectionState.Closed Then nTCn.Open()
        ' MyCompany keeps the long year (nStr) in Financial_Year and the short one (nYFile) in
        ' ShortYear. The row is matched by the old FinYear against ShortYear, so FinYear is in
        ' short-year form.
        CurrCmd = New OleDbCommand("UPDATE MyCompany SET Company_Name=?,Financial_Year=?,ShortYear=?,CompanyType=? WHERE Company_Code=? And ShortYear=?", nTCn)
        CurrCmd.Parameters.AddWithValue("@Company_Name", txtCompany.Text)
        CurrCmd.Parameters.AddWithValue("@Financial_Year", nStr)
        CurrCmd.Parameters.AddWithValue("@ShortYear", nYFile)
        CurrCmd.Parameters.AddWithValue("@CompanyType", If(CompType, ""))
        CurrCmd.Parameters.AddWithValue("@Company_Code", If(CompCode, ""))
        CurrCmd.Parameters.AddWithValue("@OldShortYear", If(FinYear, ""))
        CurrCmd.ExecuteNonQuery()
        ' A new company (Add Company) gets its row and the path GetData writes to CONFIG.INI. Its
        ' type, branch and demo values are those of the shipped demo company's row (Data\Temp.sql),
        ' so every licence check stays in force for it.
        If ProcedureName = "ADD NEW COMPANY" Then
            CurrCmd = New OleDbCommand("INSERT INTO MyCompany (Company_Code,Company_Name,CompanyType,Multi_Branch,Financial_Year,ShortYear,DatabaseType,DatabaseName,DemoExpiryDate,TrialCounter) VALUES (?,?,?,?,?,?,?,?,?,?)", nTCn)
            CurrCmd.Parameters.AddWithValue("@Company_Code", If(CompCode, ""))
            CurrCmd.Parameters.AddWithValue("@Company_Name", txtCompany.Text)
            CurrCmd.Parameters.AddWithValue("@CompanyType", "D")
            CurrCmd.Parameters.AddWithValue("@Multi_Branch", "S")
            CurrCmd.Parameters.AddWithValue("@Financial_Year", nStr)
            CurrCmd.Parameters.AddWithValue("@ShortYear", nYFile)
            CurrCmd.Parameters.AddWithValue("@DatabaseType", DatabaseType)
            CurrCmd.Parameters.AddWithValue("@DatabaseName", MainData)
            CurrCmd.Parameters.AddWithValue("@DemoExpiryDate", New Date(2026, 4, 1))
            CurrCmd.Parameters.AddWithValue("@TrialCounter", 0)
            CurrCmd.ExecuteNonQuery()
            WriteString("Data " & CompCode & " " & nYFile, "Path", MainData, System.Windows.Forms.Application.StartupPath & "\CONFIG.INI")
            ' Clearing ProcedureName means the insert runs only for this save, and later loads of
            ' this form apply the read-only rule to the company name.
            ProcedureName = ""
        End If
        nTCn.Close()
        ' The logo is stored only for ACCESS databases. It is re-encoded as JPEG whatever its
        ' source format, through a Bitmap copy of the shown image.
        If DatabaseType = "ACCESS" Then
            Dim xQry As String
            Dim imgbyte As Byte()
            Dim Mstyr As New MemoryStream
            Dim bmp As New Bitmap(Me.LogoBox.Image)
            bmp.Save(Mstyr, ImageFormat.Jpeg)
            imgbyte = Mstyr.ToArray
            Mstyr.Close()
            ' No WHERE clause, so the same logo is written to every Branch row.
            xQry = "UPDATE Branch SET Logo_Pict=@image "
            CurrCmd = New OleDbCommand(xQry, nCn)
            CurrCmd.Parameters.AddWithValue("@image", imgbyte)
            CurrCmd.ExecuteNonQuery()
        End If
        ' Reloads the parameters with the company code and the new short year, so they match what
        ' was just saved.
        LoadParameters(txtCompCode.Text, nYFile)

        Me.Close()
    End Sub

    ''' <summary>
    ''' Empty text fields become "-" and empty dates become "01/01/1900". This keeps every value
    ''' non-empty and the date texts at the length Save slices by position.
    ''' </summary>
    Private Sub CheckData()
        If txtCompany.Text = "" Then txtCompany.Text = "-"
        If txtAddress.Text = "" Then txtAddress.Text = "-"
        If txtCity.Text = "" Then txtCity.Text = "-"
        If txtPin.Text = "" Then txtPin.Text = "-"
        If txtPhone.Text = "" Then txtPhone.Text = "-"
        If txtFax.Text = "" Then txtFax.Text = "-"
        If txtGSTNO.Text = "" Then txtGSTNO.Text = "-"
        If txtSTART_DATE.Text = "" Then txtSTART_DATE.Text = "01/01/1900"
        If txtEND_DATE.Text = "" Then txtEND_DATE.Text = "01/01/1900"
        xStateName = CmbState.Text
    End Sub

    ''' <summary>
    ''' Keeps the text box in the dd/MM/yyyy form that Load and Save read by character position.
    ''' </summary>
    Private Sub dtpStartDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStartDate.ValueChanged
        txtSTART_DATE.Text = Format(dtpStartDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub dtpEndDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpEndDate.ValueChanged
        txtEND_DATE.Text = Format(dtpEndDate.Value, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' Enter moves through code, company, address, city, pin and state to mail. From there it
    ''' cycles mail, web, phone, fax, GST, PAN and back to mail.
    ''' </summary>
    Private Sub txtCompCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCompCode.KeyPress
        If e.KeyChar = Chr(13) Then txtCompany.Focus()
    End Sub

    Private Sub txtCompany_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCompany.KeyPress
        If e.KeyChar = Chr(13) Then txtAddress.Focus()
    End Sub

    Private Sub txtAddress_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddress.KeyPress
        If e.KeyChar = Chr(13) Then txtCity.Focus()
    End Sub

    Private Sub txtCity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCity.KeyPress
        If e.KeyChar = Chr(13) Then txtPin.Focus()
    End Sub

    Private Sub txtPin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPin.KeyPress
        If e.KeyChar = Chr(13) Then CmbState.Focus()
    End Sub

    Private Sub CmbState_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CmbState.KeyPress
        If e.KeyChar = Chr(13) Then txtMail.Focus()
    End Sub

    ''' <summary>
    ''' The "*.*" filter lets any file be chosen. A file that isn't an image makes New Bitmap throw
    ''' ArgumentException; the message is shown and LogoBox keeps its previous image.
    ''' </summary>
    Private Sub Insert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Insert.Click
        Dim ImageFilename As String
        Try
            Dim oFd As FileDialog = New OpenFileDialog()
            oFd.Filter = "Image File (*.jpg;*.bmp;*.gif;*.png;*.*)|*.jpg;*.bmp;*.gif;*.png;*.*"
            If oFd.ShowDialog() = DialogResult.OK Then
                ImageFilename = oFd.FileName
                Dim bm As Bitmap
                ' The image is copied so the chosen file is not held open while it is in use.
                Using src As New Bitmap(ImageFilename)
                    bm = New Bitmap(src)
                End Using
                LogoBox.SizeMode = PictureBoxSizeMode.StretchImage
                LogoBox.Image = bm

            End If
            oFd = Nothing
        Catch ex As System.ArgumentException
            ImageFilename = " "
            MessageBox.Show(ex.Message)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtPhone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPhone.KeyPress
        If e.KeyChar = Chr(13) Then txtFax.Focus()
    End Sub

    Private Sub txtFax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFax.KeyPress
        If e.KeyChar = Chr(13) Then txtGSTNO.Focus()
    End Sub

    Private Sub txtLstTin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGSTNO.KeyPress
        If e.KeyChar = Chr(13) Then txtPAN.Focus()
    End Sub

    Private Sub txtLicence_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then txtPAN.Focus()
    End Sub

    Private Sub txtPAN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPAN.KeyPress
        If e.KeyChar = Chr(13) Then txtMail.Focus()
    End Sub

    Private Sub txtMail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMail.KeyPress
        If e.KeyChar = Chr(13) Then txtWeb.Focus()
    End Sub

    Private Sub txtWeb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWeb.KeyPress
        If e.KeyChar = Chr(13) Then txtPhone.Focus()
    End Sub

    ''' <summary>
    ''' ConvertDate returns its results through ReturnDate (shown in the box) and xValidDate
    ''' (checked here). An invalid date keeps focus in the box and leaves the picker unchanged,
    ''' while a valid one sets the picker and moves on to the end date.
    ''' </summary>
    Private Sub txtSTART_DATE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSTART_DATE.KeyPress
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtSTART_DATE.Text)
            txtSTART_DATE.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpStartDate.Value = CDate(xValidDate)
            Else
                MsgBox("Eh? Error in date.")
                txtSTART_DATE.Focus()
                Exit Sub
            End If
            txtEND_DATE.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Works like the start-date handler, but a valid date moves focus to Save.
    ''' </summary>
    Private Sub txtEND_DATE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEND_DATE.KeyPress
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtEND_DATE.Text)
            txtEND_DATE.Text = ReturnDate
            If IsDate(xValidDate) Then
                dtpEndDate.Value = CDate(xValidDate)
            Else
                MsgBox("Eh? Error in date.")
                txtEND_DATE.Focus()
                Exit Sub
            End If
            cmdSave.Focus()
        End If
    End Sub

    Private Sub txtServTaxPer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then txtSTART_DATE.Focus()
    End Sub


End Class
