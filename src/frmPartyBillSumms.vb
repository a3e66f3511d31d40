' Lists one party's sale or purchase invoices from the financial-year start up to today or the
' year end, with a running total and TCS columns. On load, the voucher type is chosen from
' FilterCode and ShowBills runs once. ShowBills builds the date range and picks a date-literal
' style by DatabaseType. It then queries Cons_Party by party code or PAN and fills the grid. It
' depends on shared globals such as LName, LCode, PartysPAN and CurrConn.
Imports System.Data.OleDb


Public Class frmPartyBillSumms
    Dim xFrDate As String
    Dim xToDate As String
    Dim d1 As String
    Dim d2 As String
    Dim d3 As String
    Dim NewDt As String
    Dim dtFr As DateTime
    Dim dtTo As DateTime
    Dim cVType As String
    Private Sub frmPartyBillSumms_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
       
        Me.Text = "List of the Bills for Party :" & LName
        ' Any FilterCode other than "SALE INVOICE" falls through to purchase invoices.
        If FilterCode = "SALE INVOICE" Then
            cVType = "SALE INVOICE"
        Else
            cVType = "PURCHASE INVOICE"
        End If
        ShowBills()
    End Sub

    Private Sub ShowBills()
        ' The end date is the earlier of today and FinEnd.
        xFrDate = Format(FinStart, "dd/MM/yyyy")
        If Now.Date < FinEnd Then
            xToDate = Format(Now, "dd/MM/yyyy")
        Else
            xToDate = Format(FinEnd, "dd/MM/yyyy")
        End If
        ' Splits the dd/MM/yyyy text into day, month and year. When SysDateFormate is "A", they
        ' are swapped to month/day before DateValue, so "05/04/2023" becomes "04/05/2023".
        d1 = Mid(xFrDate, 1, 2)
        d2 = Mid(xFrDate, 4, 2)
        d3 = Mid(xFrDate, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtFr = DateValue(NewDt)
        d1 = Mid(xToDate, 1, 2)
        d2 = Mid(xToDate, 4, 2)
        d3 = Mid(xToDate, 7, 4)
        NewDt = d1 & "/" & d2 & "/" & d3
        If SysDateFormate = "A" Then
            NewDt = d2 & "/" & d1 & "/" & d3
        End If
        dtTo = DateValue(NewDt)

        ' SQL Server gets quoted MM/dd/yyyy literals. Any other database gets each date wrapped in
        ' DateValue('...') inside the query text.
        If DatabaseType = "SQL" Or DatabaseType = "SQLEXPRESS" Then
            FromDate = Format(dtFr, "MM/dd/yyyy")
            ToDate = Format(dtTo, "MM/dd/yyyy")
            FromDateString = "'" & FromDate & "'"
            ToDateString = "'" & ToDate & "'"
        Else
            FromDate = DateValue(dtFr)
            ToDate = DateValue(dtTo)
            FromDateString = "DateValue('" & FromDate & "')"
            ToDateString = "DateValue('" & ToDate & "')"
        End If

        Dim RunningTotal As Double = 0
        Dim BillAmt As Double
        Dim TcsOn As Double = 0
        Dim TcsOnAmt As Double = 0
        Dim xRow As Integer = 0
        Dim PartyKey As String
        dgv.Rows.Clear()
        dgv.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"

        ' An empty LCode only shows a message, and the query still runs.
        If LCode = "" Then
            MsgBox("Eh? Please See it on Sale/Purchase.")
        End If

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()

        ' A PAN shorter than 10 characters filters by party code. Otherwise the filter is by PAN,
        ' which returns bills for every party sharing that PAN. Either key is bound to the single
        ' ? parameter.
        If Len(PartysPAN) < 10 Then
            strSQL = "Select VchrDt,VchrNo,Cn_Net,TCSOn,TCSPer,TCSAmt,Pr_Name FROM Cons_Party WHERE Vtype='" & cVType & "' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Pr_Code=? Order By VchrDt,VchrNo "
            PartyKey = LCode & ""
        Else
            strSQL = "Select VchrDt,VchrNo,Cn_Net,TCSOn,TCSPer,TCSAmt,Pr_Name FROM Cons_Party WHERE Vtype='" & cVType & "' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Pr_PANNo=? Order By VchrDt,VchrNo "
            PartyKey = PartysPAN & ""
        End If

        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrCmd.Parameters.AddWithValue("?", PartyKey)
        CurrCmd.ExecuteNonQuery()
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            dgv.Rows.Add()
            dgv.Item(0, xRow).Value = CurrDr("VchrDt")
            dgv.Item(1, xRow).Value = CurrDr("VchrNo")
            dgv.Item(2, xRow).Value = CurrDr("Cn_Net")
            BillAmt = Val(CurrDr("Cn_Net").ToString)
            RunningTotal = RunningTotal + BillAmt
            dgv.Item(3, xRow).Value = RunningTotal
            dgv.Item(4, xRow).Value = Val(CurrDr("TcsOn").ToString)
            TcsOn = Val(CurrDr("TcsOn").ToString)
            dgv.Item(5, xRow).Value = Val(CurrDr("TCSPer").ToString)
            dgv.Item(6, xRow).Value = Val(CurrDr("TCSAmt").ToString)
            ' Once the cumulative net reaches 5,000,000, that row and every later row are
            ' highlighted, and column 7 shows the bill's whole net. For bills of 3,000,000 and
            ' 2,500,000, the second row totals 5,500,000 and column 7 shows 2,500,000.
            If RunningTotal >= 5000000 Then
                dgv.Rows(xRow).DefaultCellStyle.BackColor = Color.Aqua
                TcsOnAmt = Val(CurrDr("Cn_Net").ToString)
                dgv.Item(7, xRow).Value = TcsOnAmt
            End If
            dgv.Item(8, xRow).Value = CurrDr("Pr_Name").ToString
            xRow = xRow + 1
        End While
        CurrDr.Close()
        CurrConn.Close()

    End Sub

    Private Sub dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyDown
        ' Escape pressed in the grid closes the form.
        If e.KeyData = Keys.Escape Then Me.Close()
    End Sub


End Class
