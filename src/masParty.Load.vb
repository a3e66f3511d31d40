' Loads the party master form: it picks a group filter from ProcedureName, builds the Party_Detail
' query into strSQL, fills and binds the grid, then sets default choices and places the form.
' strSQL must be set before FillDataInGrid runs, and GridToText follows the fill. The form shares
' CurrConn, strSQL, FilterCode and the search fields with its other code.
Imports System.Data.Common
Imports System.Data.OleDb
Partial Public Class masParty
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaced by each FillDataInGrid call and used as the grid's data source.
    ''' </summary>
    Private WithEvents bnd As BindingSource
    Private Sub masPartyMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Grid.Font = New Font("Arial", 9, FontStyle.Bold Or FontStyle.Bold, GraphicsUnit.Point)

        Flag = 0

        txtCode.Clear()
        txtName.Clear()
        ' For "PHELP" the existing FilterCode is kept. For example, "PARTY_SD" gives "005", which
        ' sets the header to "Sundry Debtors" and the query to WHERE Grp_Code='005'.
        If ProcedureName <> "PHELP" Then
            If ProcedureName = "PARTY_SD" Then
                FilterCode = "005"
            ElseIf ProcedureName = "PARTY_SC" Then
                FilterCode = "006"
            Else
                FilterCode = ""
            End If

        End If

        If FilterCode = "005" Then
            lblHeader.Text = "Sundry Debtors"
        ElseIf FilterCode = "006" Then
            lblHeader.Text = "Sundry Creditors"
        Else
            lblHeader.Text = "OTHERS"
        End If
        ' An empty filter lists every party; otherwise only parties of that group are listed,
        ' ordered by name.
        If FilterCode = "" Then
            strSQL = "Select Pr_Code,Pr_Name,Grp_Code,Grp_Name,Pr_OBalDr,Pr_OBalCr,Pr_Address,City_Name,City_Pin,Pr_Phone,Pr_Fax,Pr_Licence,Pr_GstNo,Pr_Cont,Pr_Mobile,Pr_Ps,Pr_Under,Pr_PanNo,Pr_AadharNo,Pr_Email,Pr_CamtDr,Pr_CAmtCr,Pr_system,Pr_SilverOpen,Pr_GoldOpen,Pr_SilverOpenK,Pr_GoldOpenK,Pr_OBalDrK,Pr_OBalCrK,TCSNotApply FROM Party_Detail ORDER BY Pr_Name"
        Else
            strSQL = "Select Pr_Code,Pr_Name,Grp_Code,Grp_Name,Pr_OBalDr,Pr_OBalCr,Pr_Address,City_Name,City_Pin,Pr_Phone,Pr_Fax,Pr_Licence,Pr_GstNo,Pr_Cont,Pr_Mobile,Pr_Ps,Pr_Under,Pr_PanNo,Pr_AadharNo,Pr_Email,Pr_CamtDr,Pr_CAmtCr,Pr_system,Pr_SilverOpen,Pr_GoldOpen,Pr_SilverOpenK,Pr_GoldOpenK,Pr_OBalDrK,Pr_OBalCrK,TCSNotApply  FROM Party_Detail WHERE Grp_Code='" & FilterCode & "' ORDER BY Pr_Name"
        End If

        FillDataInGrid()
        GridToText()

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT TechName,MenuEnable FROM MenuSelection WHERE TechName='mnuCity'", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        CurrDr.Read()
        Dim FieldName As String = CurrDr.Item("TechName").ToString
        Dim Setting As String = CurrDr.Item("MenuEnable").ToString
        ' Closing the reader frees the shared connection before LoadGroups runs.
        CurrDr.Close()
        LoadGroups()

        btnPrimary.Checked = True

        btnGeneral.Checked = True

        ' Column 1 holds Pr_Name, so searches start on the name.
        SearchColumn = 1
        SearchType = ""

        cmdSave.Enabled = False

        ' Sets the form 10 pixels in from MainForm's bottom-right corner. With MainForm 1000 wide
        ' and this form 400 wide, X = 590.
        If ProcedureName = "PHELP" Then
            Me.Location = New Point(MainForm.Width - Me.Width - 10, MainForm.Height - Me.Height - 10)
        Else
            If ScreenResOK = True Then
                ' If screen resolution is correct, then centre the form
                Center_Form()
            Else
                ' If the screen resolution is incorrect, allow the user
                ' to scroll the window.
                Me.AutoScroll = True
                Me.AutoSize = True
                Me.AutoSizeMode = AutoSizeMode.GrowAndShrink
            End If
        End If

        txtSearch.Focus()
    End Sub
    Public Sub Center_Form()
        ' This procedure maximizes the form and centers the panel on the screen.
        Dim iX, iY As Integer

        iX = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' Leaves out the bottom 15% of the working area: 800 becomes 680.
        iY = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15)
        Me.WindowState = FormWindowState.Maximized

        ' The division gives a Double, which is rounded when stored. A width of 1366 with a 900
        ' panel gives 233.
        Panel1.Left = (iX - Panel1.Width) / 2
        Panel1.Top = (iY - Panel1.Height) / 2
    End Sub
    Private Sub FillDataInGrid()

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Dim da As OleDbDataAdapter = New OleDbDataAdapter(strSQL, CurrConn)
        Dim ds As DataSet = New DataSet

        ' Derives the insert, update and delete commands from the select.
        Dim cb As OleDbCommandBuilder = New OleDbCommandBuilder(da)
        ds.Clear()

        ' Loading the schema first brings the source's keys and column constraints into the table.
        da.FillSchema(ds, SchemaType.Source, "Party_Detail")
        da.Fill(ds, "Party_Detail")

        bnd = New BindingSource
        bnd.DataMember = "Party_Detail"
        bnd.DataSource = ds
        Grid.DataSource = bnd

        Grid.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Grid.GridColor = Color.SkyBlue
        Grid.AllowUserToResizeRows = True
        Grid.DefaultCellStyle.SelectionForeColor = Color.White
        ' Cells holding null show "NA".
        Grid.DefaultCellStyle.NullValue = "NA"


        ' Columns 0 and 1 follow the select order, so they hold Pr_Code and Pr_Name.
        Grid.Columns(0).HeaderText = "Code"
        Grid.Columns(1).HeaderText = "Name"
        Grid.Columns(0).Width = 100
        Grid.Columns(1).Width = 330
        Grid.ReadOnly = True

    End Sub
End Class
