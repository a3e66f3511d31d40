Imports System.Data.OleDb
''' <summary>
''' Utilities > Financial Year Closing > c. Reload Ledger Balances from last year (ProcedureName
''' "LEDGERBAL"). Each year of a company has its own database (MyCompany in Temp.mdb, one row per
''' company and year, DatabaseName). For every ledger of the chosen earlier year this takes its
''' closing balance there, worked out as CorrectLedgerBalance does (Pr_OBalDr - Pr_OBalCr plus
''' the company's Ld_AmtDr - Ld_AmtCr in Ledger_Trn), and writes it as the opening balance
''' (Pr_OBalDr or Pr_OBalCr) of the same ledger in this year's Party_Mas.
''' </summary>
Public Class frmRecallBalances
    Dim cProc As String
    Dim CurrYear As String
    ' Earlier years of this company: Financial_Year -> DatabaseName.
    Dim PrevYears As New Dictionary(Of String, String)

    Private Sub frmRecallBalances_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        cProc = ProcedureName
        ProcedureName = ""
        CurrYear = ""
        PrevYears.Clear()
        cmbYear.Items.Clear()
        dgv.Rows.Clear()
        If dgv.Columns.Count = 0 Then
            dgv.Columns.Add("Code", "Code")
            dgv.Columns.Add("LName", "Ledger")
            dgv.Columns.Add("OpDr", "Opening Dr")
            dgv.Columns.Add("OpCr", "Opening Cr")
            dgv.Columns.Add("Remark", "Remark")
            dgv.Columns(0).Width = 70 : dgv.Columns(1).Width = 220 : dgv.Columns(2).Width = 90 : dgv.Columns(3).Width = 90 : dgv.Columns(4).Width = 130
            dgv.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If

        If TCn.State = ConnectionState.Closed Then TCn.Open()
        ' This year's row: FinYear holds the short year (ShortYear), Financial_Year the long one.
        cmd = New OleDbCommand("SELECT Financial_Year FROM MyCompany WHERE Company_Code=? And ShortYear=?", TCn)
        cmd.Parameters.AddWithValue("?", CompCode & "")
        cmd.Parameters.AddWithValue("?", FinYear & "")
        dr = cmd.ExecuteReader
        If dr.Read Then CurrYear = dr("Financial_Year").ToString
        dr.Close()
        txtCurrYear.Text = CurrYear

        ' The earlier years, latest first ('20222023' sorts before '20232024').
        cmd = New OleDbCommand("SELECT Financial_Year,DatabaseName FROM MyCompany WHERE Company_Code=? And Financial_Year<? ORDER BY Financial_Year DESC", TCn)
        cmd.Parameters.AddWithValue("?", CompCode & "")
        cmd.Parameters.AddWithValue("?", CurrYear)
        dr = cmd.ExecuteReader
        Do While dr.Read
            If Not PrevYears.ContainsKey(dr("Financial_Year").ToString) Then
                PrevYears.Add(dr("Financial_Year").ToString, dr("DatabaseName").ToString)
                cmbYear.Items.Add(dr("Financial_Year").ToString)
            End If
        Loop
        dr.Close()
        If cmbYear.Items.Count > 0 Then cmbYear.SelectedIndex = 0
        cmdOk.Focus()
    End Sub

    ''' <summary>
    ''' The connection string of the other year's database: this year's string with the database
    ''' changed (the file after "data source=" for ACCESS, the Initial Catalog for SQL Server).
    ''' </summary>
    Private Function PrevConnectionString(ByVal PrevDb As String) As String
        Dim i As Integer
        If DatabaseType = "SQL" Or DatabaseType = "SQLEXPRESS" Then
            Return Replace(CurrString, "Initial Catalog=" & myDataBaseName & ";", "Initial Catalog=" & PrevDb & ";", 1, -1, CompareMethod.Text)
        End If
        i = InStrRev(CurrString, "data source=", -1, CompareMethod.Text)
        If i = 0 Then Return CurrString
        Return Microsoft.VisualBasic.Left(CurrString, i + 11) & PrevDb
    End Function

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim PrevYear As String = cmbYear.Text
        Dim PrevString As String
        Dim PrevConn As OleDbConnection
        Dim Ledgers As New DataTable
        Dim Totals As New Dictionary(Of String, Double())
        Dim xCode As String = ""
        Dim xClosing, xOpDr, xOpCr As Double
        Dim nDone As Integer = 0, nMissing As Integer = 0

        If PrevYear = "" Or Not PrevYears.ContainsKey(PrevYear) Then
            MsgBox("No earlier financial year of this company is set up.")
            Exit Sub
        End If
        PrevString = PrevConnectionString(PrevYears(PrevYear))
        If String.Compare(PrevString, CurrString, True) = 0 Then
            MsgBox("The year " & PrevYear & " uses this year's own database. Nothing to reload.")
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        dgv.Rows.Clear()
        ' Last year's ledgers and the totals of their postings for this company.
        PrevConn = New OleDbConnection(PrevString)
        Try
            PrevConn.Open()
            Dim da As New OleDbDataAdapter("SELECT Pr_Code,Pr_Name,Pr_OBalDr,Pr_OBalCr FROM Party_Mas ORDER BY Pr_Name", PrevConn)
            da.Fill(Ledgers)
            Dim cmd As New OleDbCommand("SELECT Pr_Code,Sum(Ld_AmtDr) AS TotDr,Sum(Ld_AmtCr) AS TotCr FROM Ledger_Trn WHERE Company_Code=? GROUP BY Pr_Code", PrevConn)
            cmd.Parameters.AddWithValue("?", CompCode & "")
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            Do While dr.Read
                If Not Totals.ContainsKey(dr("Pr_Code").ToString) Then
                    Totals.Add(dr("Pr_Code").ToString, New Double() {Val(dr("TotDr").ToString), Val(dr("TotCr").ToString)})
                End If
            Loop
            dr.Close()
            PrevConn.Close()
        Catch ex As Exception
            Cursor = Cursors.Default
            If PrevConn.State = ConnectionState.Open Then PrevConn.Close()
            MsgBox("The database of the year " & PrevYear & " could not be read. " & ex.Message)
            Exit Sub
        End Try

        ' This year's openings are written in one transaction: all or none.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(Data.IsolationLevel.ReadCommitted)
        Try
            For Each r As DataRow In Ledgers.Rows
                xCode = r("Pr_Code").ToString
                If xCode = "" Then Continue For
                xClosing = Val(r("Pr_OBalDr").ToString) - Val(r("Pr_OBalCr").ToString)
                If Totals.ContainsKey(xCode) Then xClosing = xClosing + Totals(xCode)(0) - Totals(xCode)(1)
                xClosing = Math.Round(xClosing, 2)
                ' A debit closing becomes a debit opening, a credit closing a credit opening.
                If xClosing >= 0 Then
                    xOpDr = xClosing : xOpCr = 0
                Else
                    xOpDr = 0 : xOpCr = -xClosing
                End If
                CurrCmd = New OleDbCommand("UPDATE Party_Mas SET Pr_OBalDr=?,Pr_OBalCr=? WHERE Pr_Code=?", CurrConn)
                CurrCmd.Transaction = CurrTrans
                CurrCmd.Parameters.AddWithValue("?", xOpDr)
                CurrCmd.Parameters.AddWithValue("?", xOpCr)
                CurrCmd.Parameters.AddWithValue("?", xCode)
                If CurrCmd.ExecuteNonQuery() > 0 Then
                    nDone = nDone + 1
                    dgv.Rows.Add(xCode, r("Pr_Name").ToString, Format(xOpDr, "0.00"), Format(xOpCr, "0.00"), "")
                Else
                    nMissing = nMissing + 1
                    dgv.Rows.Add(xCode, r("Pr_Name").ToString, Format(xOpDr, "0.00"), Format(xOpCr, "0.00"), "Not in this year")
                End If
            Next
            CurrTrans.Commit()
        Catch ex As Exception
            CurrTrans.Rollback()
            Cursor = Cursors.Default
            MsgBox(ex.Message & "  " & xCode)
            Exit Sub
        End Try
        Cursor = Cursors.Default
        ' The closings of this year follow the new openings once the balances are recomputed
        ' (Utilities > Fianacial Auditor).
        MsgBox("Work Done. " & nDone & " ledger balances reloaded from " & PrevYear & "." & If(nMissing > 0, " " & nMissing & " ledgers of that year are not in this year.", ""))
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

End Class
