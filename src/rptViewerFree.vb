' Loads a Crystal Reports sale invoice into the viewer when the form opens. It reads invoice rows
' for the current ledger and all sale messages into one DataSet, then binds that DataSet to a
' report file loaded from disk.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports crystaldecisions.shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class rptViewerFree
    Dim rCmd1, rCmd2, rCmd3, rCmd4 As New OleDbCommand
    Dim rDa1, rDa2, rDa3, rDa4 As New OleDbDataAdapter
    Dim rDs As New DataSet
    Dim rCon As New OleDbConnection

    Dim rStr1, rStr2, rStr3, rStr4 As String
    Dim RptName As String
    Dim CRName As New ReportDocument

    Private Sub rptViewerFree_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any other ReportName leaves the viewer empty.
        If ReportName = "SALE INVOICE" Then
            rCon = New OleDbConnection(CurrString)
            rCon.Open()
            rCmd1.Connection = rCon
            rCmd2.Connection = rCon
            rCmd1.CommandText = "Select * FROM Print_File WHERE CNo=? "
            ' OLE DB matches parameters by position, so the "?" name doesn't matter. A null
            ' LedgerCno is sent as an empty string.
            rCmd1.Parameters.AddWithValue("?", If(LedgerCno, ""))
            rCmd2.CommandText = "Select * FROM Sale_Message "
            rCmd1.CommandType = CommandType.Text
            rCmd2.CommandType = CommandType.Text
            rDa1.SelectCommand = rCmd1
            rDa2.SelectCommand = rCmd2
            ' Both fills add named tables to the same rDs, and the report then receives that whole
            ' DataSet.
            rDa1.Fill(rDs, "Print_File")
            rDa2.Fill(rDs, "Sale_Message")
            rCon.Close()

            ' The path is built by plain joining, so xReportPath needs its own trailing separator.
            RptName = xReportPath & PrintFileName
            CRName.Load(RptName)
            CRName.SetDataSource(rDs)
            CRName.SetDatabaseLogon(myUserId, myPassword, myServerName, myDataBaseName)
            CRName.ReportOptions.EnableSaveDataWithReport = False
            Me.rptViewer.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
            Me.rptViewer.ReportSource = CRName
            Me.rptViewer.RefreshReport()
            Me.rptViewer.Refresh()
            CRName.Refresh()
        End If
    End Sub
End Class
