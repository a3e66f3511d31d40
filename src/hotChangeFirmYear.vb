' Lists every company and financial year from the MyCompany table in a grid and lets the user
' switch the active firm and year. Load fills the grid and puts the cursor on the last company.
' OK, double-click and Enter each store a row index in cRow and then call GetData. GetData
' re-reads that company's record and copies its code, type, short year and SQL connection settings
' into JalriVia's shared fields. It then reloads parameters, shows the new period on MainForm and
' closes the form.
Imports System.Data
Imports System.Data.OleDb
Public Class hotChangeFirmYear
  ''' <summary>
  ''' cRow is the row index that the event handlers set before each GetData call.
  ''' </summary>
  Dim i As Int32, cRow As Int32
  Private Sub hotChangeFirmYear_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    dgvCompany.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold, GraphicsUnit.Point)
    If TCn.State = ConnectionState.Closed Then TCn.Open()
    CurrCmd = New OleDbCommand("Select * from MyCompany Order By Financial_Year,Company_Name", TCn)
    CurrDr = CurrCmd.ExecuteReader
    If CurrDr.HasRows = True Then
      i = 0 : Dim CompCode As String, CompName As String, FinYear As String
      While CurrDr.Read : CompCode = CurrDr("Company_Code").ToString : CompName = CurrDr("Company_Name").ToString : FinYear = CurrDr("Financial_Year").ToString
        dgvCompany.Rows.Add() : dgvCompany.Item(0, i).Value = CompName : dgvCompany.Item(1, i).Value = FinYear : i = i + 1
      End While
      ' RowCount - 2 skips the grid's trailing blank row, so with three companies RowCount is 4
      ' and the cursor lands on index 2, the last company.
      CurrDr.Close() : Dim ThisRow As Int32 = dgvCompany.RowCount - 2 : dgvCompany.Focus() : dgvCompany.CurrentCell = dgvCompany.Item(0, ThisRow)
    Else
      CurrDr.Close() : MsgBox("No company is added here. Please add the company first.")
    End If
  End Sub
  Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
    If dgvCompany.CurrentRow Is Nothing Then Exit Sub
    cRow = dgvCompany.CurrentRow.Index : GetData()
  End Sub

  Private Sub dgvCompany_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCompany.DoubleClick
    cRow = dgvCompany.CurrentRow.Index : GetData()
  End Sub

  Private Sub dgvCompany_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvCompany.KeyPress
    ' Enter reads the row above CurrentRow, because the grid moves the current cell down on Enter
    ' before KeyPress fires.
    If e.KeyChar = Chr(13) Then cRow = dgvCompany.CurrentRow.Index - 1 : GetData()
  End Sub
  Private Sub GetData()
    Dim CompName As String = dgvCompany.Item(0, cRow).Value, FinYear As String = dgvCompany.Item(1, cRow).Value
    ' A blank row's Nothing value compares equal to "" in VB, so choosing the empty last row lands
    ' here.
    If FinYear = "" Then
      MsgBox("Eh ? Please select correct company. It can not be blank !!") : Dim ThisRow As Int32 = dgvCompany.RowCount - 2 : dgvCompany.Focus() : dgvCompany.CurrentCell = dgvCompany.Item(0, ThisRow)
    Else
      JalriVia.FinYear = FinYear : CurrDate = Now
      If JalriVia.TCn.State = ConnectionState.Closed Then JalriVia.TCn.Open()
      JalriVia.CurrCmd = New OleDbCommand("Select * from MyCompany Where Financial_Year=? And Company_Name=?", JalriVia.TCn)
      JalriVia.CurrCmd.Parameters.AddWithValue("@FinYear", FinYear) : JalriVia.CurrCmd.Parameters.AddWithValue("@CompName", CompName)
      JalriVia.CurrDr = JalriVia.CurrCmd.ExecuteReader
      If JalriVia.CurrDr.HasRows = True Then
        ' CompanyType falls back to "D" when the column is null.
        JalriVia.CurrDr.Read() : JalriVia.CompCode = JalriVia.CurrDr("Company_Code").ToString : JalriVia.CompName = JalriVia.CurrDr("Company_Name").ToString : JalriVia.CompType = IIf(Not IsDBNull(JalriVia.CurrDr("CompanyType")), JalriVia.CurrDr("CompanyType"), "D")
        ' FinYear is overwritten with ShortYear, and that value feeds the config key and
        ' LoadParameters.
        JalriVia.FinYear = JalriVia.CurrDr("ShortYear").ToString : JalriVia.myServerName = JalriVia.CurrDr("SQLServerName").ToString : JalriVia.myDataBaseName = JalriVia.CurrDr("SQLDbName").ToString : JalriVia.myUserId = JalriVia.CurrDr("SQLUserName").ToString : JalriVia.myPassword = JalriVia.CurrDr("SQLUserPass").ToString : JalriVia.CurrDr.Close()
      End If
      Dim FPath As String = Application.StartupPath & "\config.INI" : Dim Path As Object = GetString("Data " & JalriVia.CompCode & " " & JalriVia.FinYear, "Path", "", FPath)
      ' Runs before the status labels read FinStart and FinEnd.
      ReOpenConnection() : LoadParameters(JalriVia.CompCode, JalriVia.FinYear)
      MainForm.tsFinStart.Text = Format(FinStart, "dd/MM/yyyy") & "  -"
      MainForm.tsFinEnd.Text = Format(FinEnd, "dd/MM/yyyy")
      Me.Close()
    End If
  End Sub

  Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
    Me.Close()
  End Sub
End Class
