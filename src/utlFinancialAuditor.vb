Imports System.Data.OleDb
''' <summary>
''' Utilities > Fianacial Auditor, the financial counterpart of utlInventoryAuditor. Recomputes every
''' ledger's balance from Ledger_Trn with MainModule.CorrectLedgerBalance (opening balance plus
''' the company's debits less its credits, stored in Party_Mas Pr_AmtDr/Pr_AmtCr and the closing
''' Pr_CAmtDr/Pr_CAmtCr) and, through the same call, each group's balance in Group_Mas
''' (Grp_Dr/Grp_Cr, the sums of its ledgers' closing debit and credit balances). The grid lists
''' the ledgers and groups whose stored balance was different.
''' </summary>
Public Class utlFinancialAuditor

    Private Sub utlFinancialAuditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ProgressBar1.Visible = False
        Label1.Text = "Press Start to recompute the ledger and group balances."
        If dgv.Columns.Count = 0 Then
            dgv.Columns.Add("Type", "Type")
            dgv.Columns.Add("Code", "Code")
            dgv.Columns.Add("LName", "Ledger / Group")
            dgv.Columns.Add("OldDr", "Old Dr")
            dgv.Columns.Add("OldCr", "Old Cr")
            dgv.Columns.Add("NewDr", "New Dr")
            dgv.Columns.Add("NewCr", "New Cr")
            dgv.Columns(0).Width = 50 : dgv.Columns(1).Width = 70 : dgv.Columns(2).Width = 200
            For i As Integer = 3 To 6
                dgv.Columns(i).Width = 80
                dgv.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim l As Integer = 0
        Dim xCode As String = ""
        Dim OldLedgers, OldGroups As New DataTable
        Dim NewLedgers, NewGroups As New DataTable

        Cursor = Cursors.WaitCursor
        Label1.Text = "Wait! Work in progress ...."
        dgv.Rows.Clear()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Try
            ' The stored balances before the run, kept for the comparison.
            FillTable(OldLedgers, "SELECT Pr_Code,Pr_Name,Pr_CAmtDr,Pr_CAmtCr FROM Party_Mas ORDER BY Pr_Name")
            FillTable(OldGroups, "SELECT Grp_Code,Grp_Name,Grp_Dr,Grp_Cr FROM Group_Mas ORDER BY Grp_Name")

            ' CorrectLedgerBalance takes each ledger's stored closing balance off its group and adds
            ' the new one, so the groups and the ledgers' closings start from zero and the groups
            ' end as the sums of their ledgers.
            CurrCmd = New OleDbCommand("UPDATE Group_Mas SET Grp_Dr=0,Grp_Cr=0", CurrConn)
            CurrCmd.ExecuteNonQuery()
            CurrCmd = New OleDbCommand("UPDATE Party_Mas SET Pr_CAmtDr=0,Pr_CAmtCr=0", CurrConn)
            CurrCmd.ExecuteNonQuery()

            ProgressBar1.Visible = True
            ProgressBar1.Minimum = 0
            ProgressBar1.Maximum = Math.Max(OldLedgers.Rows.Count, 1)
            ProgressBar1.Value = 0
            For Each r As DataRow In OldLedgers.Rows
                xCode = r("Pr_Code").ToString
                If xCode <> "" Then CorrectLedgerBalance(xCode)
                If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value += 1
                Application.DoEvents()
            Next

            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            FillTable(NewLedgers, "SELECT Pr_Code,Pr_Name,Pr_CAmtDr,Pr_CAmtCr FROM Party_Mas ORDER BY Pr_Name")
            FillTable(NewGroups, "SELECT Grp_Code,Grp_Name,Grp_Dr,Grp_Cr FROM Group_Mas ORDER BY Grp_Name")
            l = ListChanges("Ledger", OldLedgers, NewLedgers, "Pr_Code", "Pr_Name", "Pr_CAmtDr", "Pr_CAmtCr")
            l = l + ListChanges("Group", OldGroups, NewGroups, "Grp_Code", "Grp_Name", "Grp_Dr", "Grp_Cr")
        Catch ex As Exception
            Cursor = Cursors.Default
            MessageBox.Show(ex.Message + "  " + xCode)
        End Try
        Cursor = Cursors.Default
        Label1.Text = "Work Done."
        MsgBox("Work Done. Total Reords Different Records : " + l.ToString() + "")
    End Sub

    Private Sub FillTable(ByVal dt As DataTable, ByVal sSQL As String)
        Dim da As New OleDbDataAdapter(sSQL, CurrConn)
        dt.Clear()
        da.Fill(dt)
    End Sub

    ''' <summary>
    ''' Adds a grid row for every code whose debit or credit balance differs (to 2 places) between
    ''' the two tables, and returns how many it added.
    ''' </summary>
    Private Function ListChanges(ByVal sType As String, ByVal OldT As DataTable, ByVal NewT As DataTable, ByVal fCode As String, ByVal fName As String, ByVal fDr As String, ByVal fCr As String) As Integer
        Dim n As Integer = 0
        Dim Olds As New Dictionary(Of String, DataRow)
        Dim oDr, oCr, nDr, nCr As Double
        For Each r As DataRow In OldT.Rows
            If Not Olds.ContainsKey(r(fCode).ToString) Then Olds.Add(r(fCode).ToString, r)
        Next
        For Each r As DataRow In NewT.Rows
            oDr = 0 : oCr = 0
            If Olds.ContainsKey(r(fCode).ToString) Then
                oDr = Val(Olds(r(fCode).ToString)(fDr).ToString)
                oCr = Val(Olds(r(fCode).ToString)(fCr).ToString)
            End If
            nDr = Val(r(fDr).ToString)
            nCr = Val(r(fCr).ToString)
            If Math.Round(oDr, 2) <> Math.Round(nDr, 2) Or Math.Round(oCr, 2) <> Math.Round(nCr, 2) Then
                dgv.Rows.Add(sType, r(fCode).ToString, r(fName).ToString, Format(oDr, "0.00"), Format(oCr, "0.00"), Format(nDr, "0.00"), Format(nCr, "0.00"))
                n = n + 1
            End If
        Next
        Return n
    End Function

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Close()
    End Sub

End Class
