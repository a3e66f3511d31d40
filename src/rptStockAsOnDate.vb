' Builds a stock-as-on-date grid: for each item in Item_Detail, taken in name order, it totals
' received and issued quantity, weight and stone weight from Item_Trn up to the chosen date and
' shows each balance. The date is either typed into txtToDate and checked on Enter, or picked in
' dtpToDate; the two controls keep each other in step. cmdOk_Click rebuilds the date from the
' typed text, formats it as a literal whose form depends on DatabaseType, and runs six scalar
' queries per item on the shared connection CurrConn. The radio buttons choose whether all
' vouchers, only invoices or only challans count, and the finished grid can be passed to
' ExportExcel.
Imports System.Data.OleDb
Public Class rptStockAsOnDate
    ''' <summary>
    ''' d1, d2 and d3 receive the day, month and year pieces cut from the typed text, and NewDt is
    ''' the date string rebuilt from them.
    ''' </summary>
    Dim d1, d2, d3, NewDt, FromDate, ToDate, BillDate, clType As String
    Dim nD As Date
    Private Sub rptStockAsOnDate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Center_Form()
        txtToDate.Text = Format(Now(), "dd/MM/yyyy")
    End Sub
    Sub Center_Form()

        Dim intWidth As Integer
        Dim intHeight As Integer

        intWidth = Screen.PrimaryScreen.WorkingArea.Size.Width
        ' The usable height is cut by 17 percent, so with a 1000 px working area intHeight is 830
        ' and a 400 px panel gets Top (830 - 400) / 2 = 215, sitting slightly above true centre.
        intHeight = Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.17)

        ' The form is maximized before the panel is placed, so the panel offsets are worked out
        ' against the full working area.
        Me.WindowState = FormWindowState.Maximized
        Me.Panel1.Left = (intWidth - (Me.Panel1.Width)) / 2
        Me.Panel1.Top = (intHeight - (Me.Panel1.Height)) / 2

    End Sub

    Private Sub txtToDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ' ConvertDate normalizes the typed text, and its results are read back from
            ' ReturnDate, which replaces the text, and xValidDate, which is then tested.
            ConvertDate(txtToDate.Text)
            txtToDate.Text = ReturnDate
            If IsDate(xValidDate) = True Then
                ' Setting the picker raises dtpToDate_ValueChanged, which rewrites the text box in
                ' dd/MM/yyyy form before focus moves on to cmdOk.
                dtpToDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtToDate.Focus()
                Exit Sub
            End If
            cmdOk.Focus()
        End If
    End Sub
    Private Sub dtpToDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpToDate.ValueChanged
        ' The text box always mirrors the picker in dd/MM/yyyy, the fixed layout that cmdOk_Click
        ' slices by character position.
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
        txtToDate.Focus()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim ItName, ItCode, ItPack As String
        Dim I As Integer
        Dim Pwt As Double
        Dim Wt As Double
        Dim StoneWt As Double
        Dim Diamond As Double
        Dim VType As String
        Dim PRQnty As Double
        Dim ISQnty As Double
        VType = "%"
        ' The grid is emptied first so that the row counter I, starting at 0, matches the index of
        ' each row added below.
        dgv.Rows.Clear()
        ' The text must be exactly 10 characters, as in dd/MM/yyyy; anything shorter or longer is
        ' rejected before slicing.
        If Len(txtToDate.Text) <> "10" Then
            MsgBox("Enter correct date.")
            txtToDate.Focus()
            Exit Sub
        Else
            ' Characters 1 to 2 are taken as the day, 4 to 5 as the month and 7 to 10 as the year;
            ' the separators at positions 3 and 6 are dropped.
            d1 = Mid(txtToDate.Text, 1, 2)
            d2 = Mid(txtToDate.Text, 4, 2)
            d3 = Mid(txtToDate.Text, 7, 4)
            NewDt = d1 + "/" + d2 + "/" + d3
            ' When SysDateFormate is "A", day and month are swapped so that IsDate and DateValue
            ' read the string month-first.
            If SysDateFormate = "A" Then NewDt = d2 & "/" & d1 & "/" & d3
            If Not IsDate(NewDt) Then MsgBox("Enter correct date.") : txtToDate.Focus() : Exit Sub
            dtpToDate.Value = DateValue(NewDt)
            ' SQL Server connections get a quoted MM/dd/yyyy literal, while other databases get
            ' the date wrapped in a DateValue('...') call; ToDateString is then appended to every
            ' query below.
            If DatabaseType = "SQL" Or DatabaseType = "SQLEXPRESS" Then
                ToDate = Format(dtpToDate.Value.Date, "MM/dd/yyyy")
                ToDateString = "'" & ToDate & "'"
            Else
                ToDate = DateValue(dtpToDate.Value)
                ToDateString = "DateValue('" & ToDate & "')"
            End If
            ' The query date is taken from dtpToDate, set above from the typed text.
            dToDate = dtpToDate.Value
            ' The shared connection is opened only if it is closed, and it is left open
            ' afterwards.
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            strSQL = "SELECT Itm_Code,Itm_Name,Itm_Pack,Itm_Cbal FROM Item_Detail ORDER BY Itm_Name"

            CurrCmd = New OleDbCommand(strSQL, CurrConn)
            CurrDr = CurrCmd.ExecuteReader
            I = 0
            While CurrDr.Read
                ItCode = CurrDr("Itm_Code").ToString
                ItName = CurrDr("Itm_Name").ToString
                ItPack = CurrDr("Itm_Pack").ToString

                ' The radio choice filters receipts to purchase voucher types and issues to the
                ' matching sale voucher types; with rbtAll no voucher filter is applied.
                If rbtAll.Checked = True Then
                    strSQL = "SELECT SUM(Tr_Qrec) FROM Item_Trn WHERE Itm_Code=? And Vchrdt <= " & ToDateString & " "
                ElseIf rbtBills.Checked = True Then
                    strSQL = "SELECT SUM(Tr_Qrec) FROM Item_Trn WHERE Itm_Code=? And Vchrdt <= " & ToDateString & " And VType='PURCHASE INVOICE' "
                ElseIf rbtChallan.Checked = True Then
                    strSQL = "SELECT SUM(Tr_Qrec) FROM Item_Trn WHERE Itm_Code=? And Vchrdt <= " & ToDateString & " And VType='PURCHASE CHALLAN' "
                End If
                Try
                    CurrCmd = New OleDbCommand(strSQL, CurrConn)
                    ' Only the item code is bound to the positional ? placeholder; the date is
                    ' already part of the SQL text.
                    CurrCmd.Parameters.AddWithValue("?", ItCode)

                    ' SUM over no matching rows gives DBNull, which cannot be converted to Double,
                    ' so the Catch turns an item with no movements into 0.
                    PRQnty = CurrCmd.ExecuteScalar
                    ' Quantities are rounded to whole units, while the weight totals further down
                    ' keep three decimals.
                    PRQnty = Math.Round(PRQnty, 0)
                Catch ex As Exception
                    PRQnty = 0
                End Try
                If rbtAll.Checked = True Then
                    strSQL = "SELECT SUM(Tr_Qiss) FROM Item_Trn WHERE Itm_Code=? And Vchrdt <= " & ToDateString & " "
                ElseIf rbtBills.Checked = True Then
                    strSQL = "SELECT SUM(Tr_Qiss) FROM Item_Trn WHERE Itm_Code=? And Vchrdt <= " & ToDateString & " And VType='SALE INVOICE' "
                ElseIf rbtChallan.Checked = True Then
                    strSQL = "SELECT SUM(Tr_Qiss) FROM Item_Trn WHERE Itm_Code=? And Vchrdt <= " & ToDateString & " And VType='SALE CHALLAN' "
                End If
                Try
                    CurrCmd = New OleDbCommand(strSQL, CurrConn)
                    CurrCmd.Parameters.AddWithValue("?", ItCode)

                    ISQnty = CurrCmd.ExecuteScalar
                    ISQnty = Math.Round(ISQnty, 0)
                Catch ex As Exception
                    ISQnty = 0
                End Try

                If rbtAll.Checked = True Then
                    strSQL = "SELECT SUM(Tr_Wrec) FROM Item_Trn WHERE Itm_Code=? And Vchrdt <= " & ToDateString & " "
                ElseIf rbtBills.Checked = True Then
                    strSQL = "SELECT SUM(Tr_Wrec) FROM Item_Trn WHERE Itm_Code=? And Vchrdt <= " & ToDateString & " And VType='PURCHASE INVOICE' "
                ElseIf rbtChallan.Checked = True Then
                    strSQL = "SELECT SUM(Tr_Wrec) FROM Item_Trn WHERE Itm_Code=? And Vchrdt <= " & ToDateString & " And VType='PURCHASE CHALLAN' "
                End If

                Try
                    CurrCmd = New OleDbCommand(strSQL, CurrConn)
                    CurrCmd.Parameters.AddWithValue("?", ItCode)
                    Pwt = CurrCmd.ExecuteScalar
                    Pwt = Math.Round(Pwt, 3)
                Catch ex As Exception
                    Pwt = 0
                End Try
                If rbtAll.Checked = True Then
                    strSQL = "SELECT SUM(Tr_Wiss) FROM Item_Trn WHERE Itm_Code=? And Vchrdt <= " & ToDateString & " "
                ElseIf rbtBills.Checked = True Then
                    strSQL = "SELECT SUM(Tr_Wiss) FROM Item_Trn WHERE Itm_Code=? And Vchrdt <= " & ToDateString & " And VType='SALE INVOICE' "
                ElseIf rbtChallan.Checked = True Then
                    strSQL = "SELECT SUM(Tr_Wiss) FROM Item_Trn WHERE Itm_Code=? And Vchrdt <= " & ToDateString & " And VType='SALE CHALLAN' "
                End If

                Try
                    CurrCmd = New OleDbCommand(strSQL, CurrConn)
                    CurrCmd.Parameters.AddWithValue("?", ItCode)
                    Wt = CurrCmd.ExecuteScalar
                    Wt = Math.Round(Wt, 3)
                Catch ex As Exception
                    Wt = 0
                End Try

                If rbtAll.Checked = True Then
                    ' Stone weight on receipt rows is isolated by requiring Tr_Qrec > 0, so it
                    ' counts only stone that came in.
                    strSQL = "SELECT SUM(StoneWt) FROM Item_Trn WHERE Itm_Code=? And Tr_Qrec>0 And Vchrdt <= " & ToDateString & " "
                ElseIf rbtBills.Checked = True Then
                    strSQL = "SELECT SUM(StoneWt) FROM Item_Trn WHERE Itm_Code=? And Tr_Qrec>0 And Vchrdt <= " & ToDateString & " And VType='PURCHASE INVOICE' "
                ElseIf rbtChallan.Checked = True Then
                    strSQL = "SELECT SUM(StoneWt) FROM Item_Trn WHERE Itm_Code=? And Tr_Qrec>0 And Vchrdt <= " & ToDateString & " And VType='PURCHASE CHALLAN' "
                End If
                Try
                    CurrCmd = New OleDbCommand(strSQL, CurrConn)
                    CurrCmd.Parameters.AddWithValue("?", ItCode)

                    StoneWt = CurrCmd.ExecuteScalar
                    StoneWt = Math.Round(StoneWt, 3)
                Catch ex As Exception
                    StoneWt = 0
                End Try
                If rbtAll.Checked = True Then
                    ' The same stone-weight sum, limited to rows with Tr_Qiss > 0, is stored in
                    ' Diamond as the outgoing stone total.
                    strSQL = "SELECT SUM(StoneWt) FROM Item_Trn WHERE Itm_Code=? And Tr_Qiss>0 And Vchrdt <= " & ToDateString & " "
                ElseIf rbtBills.Checked = True Then
                    strSQL = "SELECT SUM(StoneWt) FROM Item_Trn WHERE Itm_Code=? And Tr_Qiss>0 And Vchrdt <= " & ToDateString & " And VType='SALE INVOICE' "
                ElseIf rbtChallan.Checked = True Then
                    strSQL = "SELECT SUM(StoneWt) FROM Item_Trn WHERE Itm_Code=? And Tr_Qiss>0 And Vchrdt <= " & ToDateString & " And VType='SALE CHALLAN' "
                End If
                Try
                    CurrCmd = New OleDbCommand(strSQL, CurrConn)
                    CurrCmd.Parameters.AddWithValue("?", ItCode)

                    Diamond = CurrCmd.ExecuteScalar
                    Diamond = Math.Round(Diamond, 3)
                Catch ex As Exception
                    Diamond = 0
                End Try

                dgv.Rows.Add()
                dgv(0, I).Value = ItName
                dgv(1, I).Value = ItPack
                dgv(2, I).Value = Format(PRQnty, "0.00")
                dgv(3, I).Value = Format(ISQnty, "0.00")
                ' The balance columns subtract issued from received, for example 12 received and 5
                ' issued show 7.00; a negative result means more was issued than received up to
                ' the date.
                dgv(4, I).Value = Format(PRQnty - ISQnty, "0.00")
                dgv(5, I).Value = Format(Pwt, "0.000")
                dgv(6, I).Value = Format(Wt, "0.000")
                dgv(7, I).Value = Format(Pwt - Wt, "0.000")
                dgv(8, I).Value = Format(StoneWt, "0.000")
                dgv(9, I).Value = Format(Diamond, "0.000")
                dgv(10, I).Value = Format(StoneWt - Diamond, "0.000")

                I = I + 1
            End While
            ' Colouring is applied to columns 4, 7 and 10, the three balance columns, after all
            ' rows exist.
            dgv.Columns(4).DefaultCellStyle.ForeColor = Color.Magenta
            dgv.Columns(7).DefaultCellStyle.ForeColor = Color.DarkGreen
            dgv.Columns(10).DefaultCellStyle.ForeColor = Color.Red
            dgv.Focus()
        End If
    End Sub

    Private Sub btxExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btxExcel.Click
        ExportExcel(dgv)
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
End Class
