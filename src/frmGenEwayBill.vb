Imports System.Data.OleDb
Imports System.IO
''' <summary>
''' GST > 6. E-Way Bill Generator. Writes the e-way bill data of one sale invoice to a CSV file,
''' the way frmGSTR1_N's CSV mode writes the GSTR-1 files (a header line, then one line per
''' HSN code and tax rate, in ApplPath's ExportedFile folder): the supplier (this company), the
''' party and its GSTIN, and for each HSN its description, quantity, taxable value and tax split
''' by head, all taken from the voucher (Cons_Party header, Item_Trn lines). Distance and
''' vehicle number, which the voucher does not hold, are typed on the form.
''' </summary>
Public Class frmGenEwayBill
    Private WithEvents bnd As BindingSource

    Private Sub frmGenEwayBill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtVchrNo.Clear() : txtDistance.Clear() : txtVehicleNo.Clear() : txtFileName.Clear()
        LoadInvoices()
        txtVchrNo.Focus()
    End Sub

    ''' <summary>
    ''' The sale invoices that are not cancelled, latest first. Cno (the last column) is hidden.
    ''' </summary>
    Private Sub LoadInvoices()
        Dim dt As New DataTable
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Dim da As New OleDbDataAdapter("SELECT VchrDt,Bill_Series,VchrNo,Pr_Name,Pr_GstNo,Cn_Net,Cno FROM Cons_Party WHERE VType=? And (Cn_Canc<>'Y' Or Cn_Canc Is Null) ORDER BY VchrDt DESC,VchrNo DESC", CurrConn)
        da.SelectCommand.Parameters.AddWithValue("?", "SALE INVOICE")
        da.Fill(dt)
        bnd = New BindingSource
        bnd.DataSource = dt
        dgv.DataSource = bnd
        dgv.Columns(0).HeaderText = "Date" : dgv.Columns(1).HeaderText = "Sufix" : dgv.Columns(2).HeaderText = "Vchr No" : dgv.Columns(3).HeaderText = "Party Name" : dgv.Columns(4).HeaderText = "GSTNo" : dgv.Columns(5).HeaderText = "Amount"
        dgv.Columns(0).Width = 80 : dgv.Columns(1).Width = 40 : dgv.Columns(2).Width = 80 : dgv.Columns(3).Width = 220 : dgv.Columns(4).Width = 120 : dgv.Columns(5).Width = 80
        dgv.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        dgv.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns(6).Visible = False
    End Sub

    ''' <summary>
    ''' Moves the grid to the first invoice whose number is the one typed (numbers compare by
    ''' value, so "12" finds "000012"). Returns False when there is none.
    ''' </summary>
    Private Function LocateVoucher(ByVal xVno As String) As Boolean
        Dim sNo As String
        xVno = Trim(xVno)
        For i As Integer = 0 To dgv.RowCount - 1
            sNo = Trim(dgv.Item(2, i).Value.ToString)
            If String.Compare(sNo, xVno, True) = 0 Or (IsNumeric(sNo) And IsNumeric(xVno) AndAlso Val(sNo) = Val(xVno)) Then
                dgv.CurrentCell = dgv.Item(2, i)
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub txtVchrNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVchrNo.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtVchrNo.Text <> "" AndAlso Not LocateVoucher(txtVchrNo.Text) Then MsgBox("No sale invoice with this number.") : txtVchrNo.Focus() : Exit Sub
            txtDistance.Focus()
        End If
        If e.KeyChar = Chr(27) Then Me.Close()
    End Sub

    Private Sub txtDistance_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDistance.KeyPress
        If e.KeyChar = Chr(13) Then txtVehicleNo.Focus()
    End Sub

    Private Sub txtVehicleNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVehicleNo.KeyPress
        If e.KeyChar = Chr(13) Then cmdOk.Focus()
    End Sub

    Private Sub dgv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgv.KeyPress
        If e.KeyChar = Chr(13) Then txtDistance.Focus()
        If e.KeyChar = Chr(27) Then Me.Close()
    End Sub

    ''' <summary>
    ''' A field of the CSV: commas and line breaks would split it, so they become spaces.
    ''' </summary>
    Private Function CsvText(ByVal s As Object) As String
        Return Trim(Replace(Replace(Replace(s.ToString, ",", " "), vbCr, " "), vbLf, " "))
    End Function

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim xCno, xDocNo, xDocDt, xToGstin, xToName, xToAddr, xToPlace, xToPin, xToState, TaxType As String
        Dim xInvValue As Double
        ' HSN|rate -> {pieces, taxable, tax, weight}, in the order first met.
        Dim Keys As New List(Of String)
        Dim Lines As New Dictionary(Of String, Double())
        Dim xHsn, xKey, TextLine As String
        Dim xRate, xTax, xIGST, xCGST, xSGST As Double

        If txtVchrNo.Text <> "" AndAlso Not LocateVoucher(txtVchrNo.Text) Then MsgBox("No sale invoice with this number.") : txtVchrNo.Focus() : Exit Sub
        If dgv.CurrentRow Is Nothing Then MsgBox("Select the sale invoice.") : Exit Sub
        xCno = dgv.Item(6, dgv.CurrentRow.Index).Value.ToString

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' The invoice header with its party.
        CurrCmd = New OleDbCommand("SELECT * FROM Cons_Party WHERE Cno=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", xCno)
        CurrDr = CurrCmd.ExecuteReader
        If Not CurrDr.Read Then
            CurrDr.Close()
            MsgBox("The invoice could not be read.")
            Exit Sub
        End If
        ' The document number as the GSTR-1 files write it: Invoice_Type and the last six
        ' characters of the voucher number.
        xDocNo = CurrDr("Invoice_Type").ToString & Microsoft.VisualBasic.Strings.Right(Trim(CurrDr("VchrNo").ToString), 6)
        xDocDt = Format(CurrDr("VchrDt"), "dd/MM/yyyy")
        xToGstin = UCase(Trim(CurrDr("Pr_GstNo").ToString))
        ' An unregistered buyer is written as URP.
        If xToGstin = "" Then xToGstin = "URP"
        xToName = CurrDr("Pr_Name").ToString
        If Trim(CurrDr("Cn_Person").ToString) <> "" Then xToName = CurrDr("Cn_Person").ToString
        xToAddr = CurrDr("Pr_Address").ToString
        If Trim(CurrDr("Cn_PAdd").ToString) <> "" Then xToAddr = CurrDr("Cn_PAdd").ToString
        xToPlace = CurrDr("City_Name").ToString
        xToPin = CurrDr("City_Pin").ToString
        xToState = CurrDr("State_Name").ToString
        TaxType = CurrDr("Cn_LC").ToString
        xInvValue = Math.Round(Val(CurrDr("Cn_Net").ToString), 2)
        CurrDr.Close()

        ' The lines, summed by HSN code and rate.
        CurrCmd = New OleDbCommand("SELECT Tr_HsnCode,Tr_Igst,Tr_Qiss,Tr_Qrec,Tr_Wiss,Tr_WRec,Tr_TaxableAmt,Tr_TaxAmt FROM Item_Trn WHERE Cno=? And (Tr_Canc<>'Y' Or Tr_Canc Is Null) ORDER BY SlNo", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", xCno)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            xHsn = Trim(CurrDr("Tr_HsnCode").ToString)
            xRate = Math.Round(Val(CurrDr("Tr_Igst").ToString), 2)
            xKey = xHsn & "|" & xRate.ToString(Globalization.CultureInfo.InvariantCulture)
            If Not Lines.ContainsKey(xKey) Then Lines.Add(xKey, New Double() {0, 0, 0, 0}) : Keys.Add(xKey)
            Lines(xKey)(0) = Lines(xKey)(0) + Val(CurrDr("Tr_Qiss").ToString) + Val(CurrDr("Tr_Qrec").ToString)
            Lines(xKey)(3) = Lines(xKey)(3) + Val(CurrDr("Tr_Wiss").ToString) + Val(CurrDr("Tr_WRec").ToString)
            Lines(xKey)(1) = Math.Round(Lines(xKey)(1) + Val(CurrDr("Tr_TaxableAmt").ToString), 2)
            Lines(xKey)(2) = Math.Round(Lines(xKey)(2) + Val(CurrDr("Tr_TaxAmt").ToString), 2)
        Loop
        CurrDr.Close()
        If Keys.Count = 0 Then MsgBox("The invoice has no item lines.") : Exit Sub

        Dim DirName As String = ApplPath & "ExportedFile\"
        If My.Computer.FileSystem.DirectoryExists(DirName) = False Then My.Computer.FileSystem.CreateDirectory(DirName)
        TextFileName = CompName & "_" & xDocNo & "_EWayBill.csv"
        If File.Exists(DirName & TextFileName) Then File.Delete(DirName & TextFileName)
        Dim sw As New StreamWriter(DirName & TextFileName)
        TextLine = "Supply Type,Sub Type,Document Type,Document No,Document Date,From GSTIN,From Name,From Address,From Place,From Pin Code,From State,To GSTIN,To Name,To Address,To Place,To Pin Code,To State,HSN,Product Description,UQC,Quantity,Taxable Value,Tax Rate,CGST Amount,SGST Amount,IGST Amount,Total Invoice Value,Transport Mode,Distance (Km),Vehicle No"
        sw.WriteLine(TextLine)
        For Each xKey In Keys
            xHsn = xKey.Substring(0, xKey.IndexOf("|"))
            xRate = Val(xKey.Substring(xKey.IndexOf("|") + 1))
            xTax = Lines(xKey)(2)
            ' Same-state invoice (Cn_LC "L"): the tax is halved into CGST and SGST; else IGST.
            If TaxType = "L" Then
                xCGST = Math.Round(xTax / 2, 2) : xSGST = Math.Round(xTax / 2, 2) : xIGST = 0
            Else
                xCGST = 0 : xSGST = 0 : xIGST = xTax
            End If
            Dim xDesc As String = "", xUQC As String = ""
            CurrCmd = New OleDbCommand("SELECT HSNDescription,UQC FROM HSNCodeList WHERE HSNCode=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", xHsn)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.Read Then xDesc = CurrDr("HSNDescription").ToString : xUQC = CurrDr("UQC").ToString
            CurrDr.Close()
            TextLine = "Outward,Supply,Tax Invoice," & CsvText(xDocNo) & "," & xDocDt & "," & CsvText(CompGstNo) & "," & CsvText(Replace(CompName, "''", "'")) & "," & CsvText(Replace(CompAddress, "''", "'")) & "," & CsvText(Replace(CompCity, "''", "'")) & "," & CsvText(CompPin) & "," & CsvText(myState & "") & "," & _
                       CsvText(xToGstin) & "," & CsvText(xToName) & "," & CsvText(xToAddr) & "," & CsvText(xToPlace) & "," & CsvText(xToPin) & "," & CsvText(xToState) & "," & _
                       CsvText(xHsn) & "," & CsvText(xDesc) & "," & CsvText(xUQC) & "," & Format(If(xUQC = "GMS", Lines(xKey)(3), Lines(xKey)(0)), "0.000") & "," & Format(Lines(xKey)(1), "0.00") & "," & xRate.ToString(Globalization.CultureInfo.InvariantCulture) & "," & _
                       Format(xCGST, "0.00") & "," & Format(xSGST, "0.00") & "," & Format(xIGST, "0.00") & "," & Format(xInvValue, "0.00") & ",Road," & Val(txtDistance.Text) & "," & CsvText(UCase(txtVehicleNo.Text))
            sw.WriteLine(TextLine)
        Next
        sw.Close()
        txtFileName.Text = DirName & TextFileName
        MsgBox("E-Way Bill File Created ! You can find the file " + DirName & TextFileName)
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

End Class
