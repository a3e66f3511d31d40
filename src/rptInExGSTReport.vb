' Builds a GST report of non-cancelled sale invoices of type INC or purchase invoices of type EXP
' from Print_File, limited to a date range. Each date is kept in step between a text box holding
' dd/MM/yyyy and a date picker. Pressing Enter in a box runs the shared ConvertDate helper, and
' picking a date rewrites the box. On OK the text is parsed again into the pickers and a date
' literal is built to suit the database type. Each result row then gets a Party_Mas lookup before
' it fills the grid, which can be exported to Excel.
Imports System.Data.OleDb
Public Class rptInExGSTReport
    Dim dr1 As OleDbDataReader
    ''' <summary>
    ''' d1, d2 and d3 hold the day, month and year pieces cut from a dd/MM/yyyy string, and NewDt
    ''' holds the pieces joined again for DateValue.
    ''' </summary>
    Dim d1, d2, d3, NewDt As String
    Private Sub rptInExGSTReport_Load(sender As Object, e As EventArgs) Handles Me.Load
        Clear()
        dgv.RowTemplate.Height = 18
        txtFromDate.Text = Format(FinStart, "dd/MM/yyyy")
        ' The To date defaults to today while today falls before FinEnd, and to FinEnd after that.
        If Date.Now.Date < FinEnd Then
            txtToDate.Text = Format(Now, "dd/MM/yyyy")
        Else
            txtToDate.Text = Format(FinEnd, "dd/MM/yyyy")
        End If

        dgv.Font = New System.Drawing.Font("Verdana", 8, FontStyle.Bold, GraphicsUnit.Point)

        ' Day is at positions 1-2, month at 4-5 and year at 7-10. When SysDateFormate is "A" the
        ' first two pieces swap, so "05/04/2024" is passed as "04/05/2024".
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 + "/" + d2 + "/" + d3
        If SysDateFormate = "A" Then NewDt = d2 + "/" + d1 + "/" + d3
        dtpFromDate.Value = DateValue(NewDt)

        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 + "/" + d2 + "/" + d3
        If SysDateFormate = "A" Then NewDt = d2 + "/" + d1 + "/" + d3
        dtpToDate.Value = DateValue(NewDt)


        txtFromDate.Focus()
        txtFromDate.SelectAll()
        txtFromDate.Focus()
    End Sub
    Private Sub Clear()
        txtFromDate.Clear()
        txtToDate.Clear()
    End Sub
    Private Sub txtFromDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFromDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ' The box takes ReturnDate and the picker takes xValidDate, both read after
            ' ConvertDate runs. On a bad date the focus stays here for retyping.
            ConvertDate(txtFromDate.Text)
            txtFromDate.Text = ReturnDate
            If IsDate(xValidDate) = True Then
                dtpFromDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtFromDate.Focus()
                Exit Sub
            End If
            txtToDate.Focus()
        End If
    End Sub

    Private Sub txtToDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtToDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtToDate.Text)
            txtToDate.Text = ReturnDate
            If IsDate(xValidDate) = True Then
                dtpToDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtToDate.Focus()
                Exit Sub
            End If
            cmdOk.Focus()
        End If
    End Sub

    Private Sub dtpFromDate_ValueChanged(sender As Object, e As EventArgs) Handles dtpFromDate.ValueChanged
        ' Setting a picker from load, OK or Enter also runs this handler, so the box is always
        ' rewritten in dd/MM/yyyy form.
        txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
        txtFromDate.Focus()
    End Sub

    Private Sub dtpToDate_ValueChanged(sender As Object, e As EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
        txtToDate.Focus()
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If RadioButton1.Checked = False And RadioButton2.Checked = False Then
            MsgBox("Please select at least one of the report.")
            RadioButton1.Focus()
            Exit Sub
        End If
        ' Only the length is checked, so "5/4/2024" (8 characters) is rejected while any
        ' 10-character text passes on to DateValue.
        If Len(txtFromDate.Text) <> "10" Then
            MsgBox("Enter correct date.")
            txtFromDate.Focus()
            Exit Sub
        End If
        If Len(txtToDate.Text) <> "10" Then
            MsgBox("Enter correct date.")
            txtToDate.Focus()
            Exit Sub
        End If

        ' The text is parsed again here because it may have been typed without pressing Enter,
        ' which would leave the picker holding an older date.
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 + "/" + d2 + "/" + d3
        If SysDateFormate = "A" Then NewDt = d2 + "/" + d1 + "/" + d3
        dtpFromDate.Value = DateValue(NewDt)

        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 + "/" + d2 + "/" + d3
        If SysDateFormate = "A" Then NewDt = d2 + "/" + d1 + "/" + d3
        dtpToDate.Value = DateValue(NewDt)

        ' SQL Server types get a quoted MM/dd/yyyy literal, so 1 April 2024 becomes '04/01/2024'.
        ' Other types wrap DateValue's string form in a DateValue('...') call.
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

        dFromDate = dtpFromDate.Value
        dToDate = dtpToDate.Value


        strSQL = ""
        ' Both queries include both end dates through BETWEEN and sort rows by date, then voucher
        ' number.
        If RadioButton1.Checked = True Then strSQL = "Select * from Print_File Where Vtype='SALE INVOICE' And Invoice_Type='INC' And Tr_Canc<>'Y' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") ORDER by VchrDt,Vchrno"
        If RadioButton2.Checked = True Then strSQL = "Select * from Print_File Where Vtype='PURCHASE INVOICE' And Invoice_Type='EXP' And Tr_Canc<>'Y' And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") ORDER by VchrDt,Vchrno"

        Dim ser_Date As String
        Dim ser_VchrNo As String
        Dim ser_Narr As String
        Dim ser_Itm As String
        Dim ser_SAC As String

        Dim ser_igst As Double
        Dim ser_Taxable As Double
        Dim ser_tax As Double

        ' r is the index of the grid row just added, which matches because the grid is cleared
        ' first.
        Dim r = 0
        dgv.Rows.Clear()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        Try
        CurrDr = CurrCmd.ExecuteReader
        While CurrDr.Read
            ser_Date = Format(CurrDr("VchrDt"), "dd/MM/yyyy")
            ser_VchrNo = CurrDr("VchrNo").ToString
            ser_Narr = CurrDr("Pr_Name").ToString
            ser_Itm = CurrDr("Itm_Name").ToString
            ser_SAC = CurrDr("Tr_HSNCode").ToString

            ' Val turns a blank or non-numeric amount into 0, so such rows still show numbers.
            ser_igst = Val(CurrDr("Tr_IGST").ToString)
            ser_Taxable = Val(CurrDr("Tr_TaxableAmt").ToString)
            ser_tax = Val(CurrDr("Tr_TaxAmt").ToString)
            dgv.Rows.Add()
            dgv.Item(0, r).Value = ser_Date
            dgv.Item(1, r).Value = ser_VchrNo
            dgv.Item(2, r).Value = ser_Narr
            ' Column 3 shows the Party_Mas name found by Itm_Code, and keeps Itm_Name when no row
            ' matches.
            CurrCmd = New OleDbCommand("Select Pr_Name From Party_Mas Where Pr_Code=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Pr_Code", CurrDr("Itm_Code").ToString)
            dr1 = CurrCmd.ExecuteReader
            If dr1.HasRows Then
                dr1.Read()
                ser_Itm = dr1("Pr_Name").ToString
            End If
            dr1.Close()
            dgv.Item(3, r).Value = ser_Itm
            dgv.Item(4, r).Value = ser_igst
            dgv.Item(5, r).Value = ser_Taxable
            dgv.Item(6, r).Value = ser_tax
            ' Column 7 is taxable amount plus tax, so 1000 and 180 give 1180.
            dgv.Item(7, r).Value = ser_tax + ser_Taxable
            dgv.Item(8, r).Value = ser_SAC
            r = r + 1
        End While
        Finally
            ' Both readers and the connection are closed even when a read throws, and dr1 may
            ' already be closed by the loop.
            If dr1 IsNot Nothing Then dr1.Close()
            If CurrDr IsNot Nothing Then CurrDr.Close()
            CurrConn.Close()
        End Try

    End Sub

    Private Sub btxExcel_Click(sender As Object, e As EventArgs) Handles btxExcel.Click
        ' Exports the grid as it stands, so it is empty until OK has been run.
        ExportExcel(dgv)
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
End Class
