' Builds a running stock ledger for one item over a date range in a DataGridView, and can copy
' that grid into a temporary table for a report viewer. The item code is typed or picked through
' an item lookup form, and each date text box is kept in step with a date picker. cmdOk_Click
' validates the inputs, turns the dates into database-specific SQL fragments and then calls
' ItemLedgerDetail. ItemLedgerDetail folds all earlier vouchers into an opening row, lists each
' voucher in range with running balances, and ends with a yellow total row. CurrentRow is shared:
' it is the write cursor while the grid is built, and afterwards it tracks the row the user is on
' so that Enter can open the matching voucher form.
Imports System.Data.OleDb
Public Class rptItemLedger
    Private WithEvents bnd As System.Windows.Forms.BindingSource
    Dim cb As OleDbCommandBuilder
    ''' <summary>
    ''' Two roles: ItemLedgerDetail uses it as the index of the next grid row to fill, and
    ''' Grid_CellEnter later overwrites it with the row the user entered, which Grid_KeyPress reads.
    ''' </summary>
    Dim CurrentRow As Integer
    ''' <summary>
    ''' D1, D2 and D3 hold the day, month and year pieces cut from dd/MM/yyyy text, and NewDt holds
    ''' them rejoined in whichever order DateValue is given.
    ''' </summary>
    Dim D1, D2, D3, NewDt, FromDate, ToDate, BillDate, xVType, xCanc, xVchrno, nD As String
    ''' <summary>
    ''' SQL date fragments that are pasted straight into the Print_File queries. Only cmdOk_Click
    ''' sets them, so ItemLedgerDetail must run after it.
    ''' </summary>
    Dim FromDateString, ToDateString As String
    Dim IssQ, IssW, IssPure, RecQ, RecW, RecPure, BalQ, BalW, BalPure As Double
    ''' <summary>
    ''' "N" makes the pure-weight figures use the plain weight columns. Any other value, including
    ''' Nothing when no setup row exists, uses the Tr_PureW columns instead.
    ''' </summary>
    Dim ApplyTounch As String
    ''' <summary>
    ''' These totals are not reset between the opening pass and the range pass, so the final total
    ''' row also includes movements dated before the range.
    ''' </summary>
    Dim TotQRec, TotWRec, TotPWRec, TotQIss, TotWIss, TotPWIss As Double
    ''' <summary>
    ''' StoneBal carries over from the opening pass, but TotStoneRec and TotStoneIss are only added
    ''' to in the range pass.
    ''' </summary>
    Dim StoneIss, StoneRec, StoneBal, TotStoneRec, TotStoneIss As Double

    Private Sub RptItemLedger_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ScreenResOK comes from outside this class. When it is false, the form grows and scrolls
        ' to fit its contents. Otherwise it is maximised and Panel1 is centred.
        If Not ScreenResOK Then
            Me.AutoScroll = True
            Me.AutoSize = True
            Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Else
            Call Center_Form()
        End If

        ' The default range runs from the financial-year start FinStart to today, in the
        ' dd/MM/yyyy shape that cmdOk_Click later slices by position.
        txtFromDate.Text = Format(FinStart, "dd/MM/yyyy")
        txtToDate.Text = Format(Now, "dd/MM/yyyy")
        Grid.Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point)
        ' FreezeBand replaces the column's whole DefaultCellStyle. It must therefore run before
        ' the Format for column 3 is set below, or that "0" format would be lost.
        FreezeBand(Grid.Columns(3))

        ''------Apply Tounch in Sales
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Only the first Setup_Box row for the company is read. If there is none, ApplyTounch
        ' keeps its earlier value.
        CurrCmd = New OleDbCommand("SELECT * FROM Setup_Box WHERE Company_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("?", CompCode & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            ApplyTounch = CurrDr.Item("ApplyTounchGoldSale").ToString
        End If
        CurrDr.Close()

        ' Column layout: 0 date, 1 voucher number, 2 type, 3-6 received qty/weight/pure/stone,
        ' 7-10 issued, 11-14 balances, 15-18 party name, Tr_Trdcp, Cno and Pr_Code. These formats
        ' only affect numeric cell values. Cells filled from .ToString keep their text as read.
        Grid.Columns(3).DefaultCellStyle.Format = "0"
        Grid.Columns(4).DefaultCellStyle.Format = "0.000"
        Grid.Columns(5).DefaultCellStyle.Format = "0.000"
        Grid.Columns(6).DefaultCellStyle.Format = "0.000"
        Grid.Columns(7).DefaultCellStyle.Format = "0"
        Grid.Columns(8).DefaultCellStyle.Format = "0.000"
        Grid.Columns(9).DefaultCellStyle.Format = "0.000"
        Grid.Columns(10).DefaultCellStyle.Format = "0.000"
        Grid.Columns(11).DefaultCellStyle.Format = "0"
        Grid.Columns(12).DefaultCellStyle.Format = "0.000"
        Grid.Columns(13).DefaultCellStyle.Format = "0.000"
        Grid.Columns(14).DefaultCellStyle.Format = "0.000"

        ' ICode and IName are shared values that may already hold an item chosen elsewhere. They
        ' are used here only as starting text.
        txtIcode.Text = ICode
        LblItemName.Text = IName
        txtIcode.Focus()

    End Sub
    ''' <summary>
    ''' Centres Panel1 within the working area, using only 85% of its height. For example, a
    ''' 1920x1040 working area gives a height of 884, so an 800x600 panel is placed at left 560 and
    ''' top 142.
    ''' </summary>
    Public Sub Center_Form()
        Dim ScreenWidth As Integer = Screen.PrimaryScreen.WorkingArea.Size.Width
        Dim ScreenHeight As Integer = (Screen.PrimaryScreen.WorkingArea.Size.Height - (Screen.PrimaryScreen.WorkingArea.Size.Height * 0.15))
        Me.WindowState = FormWindowState.Maximized
        Me.Panel1.Left = (ScreenWidth - Me.Panel1.Width) / 2
        Me.Panel1.Top = (ScreenHeight - Me.Panel1.Height) / 2
    End Sub
    ''' <summary>
    ''' Freezes the first grid row with the same AliceBlue style as FreezeColumn and the load code
    ''' use.
    ''' </summary>
    Private Sub FreezeRow(ByVal sender As Object, ByVal e As System.EventArgs)
        FreezeBand(Me.Grid.Rows(0))
    End Sub
    Private Sub FreezeColumn(ByVal sender As Object, ByVal e As System.EventArgs)
        FreezeBand(Me.Grid.Columns(1))
    End Sub
    ''' <summary>
    ''' Sets a fresh style on the band rather than editing the existing one, so any earlier Format,
    ''' font or colour on the band is dropped.
    ''' </summary>
    Private Shared Sub FreezeBand(ByVal band As DataGridViewBand)
        band.Frozen = True
        Dim newStyle As New DataGridViewCellStyle()
        newStyle.BackColor = Color.AliceBlue
        band.DefaultCellStyle = newStyle
    End Sub
    ''' <summary>
    ''' Clears the inputs and the grid rows. The numeric accumulators are left as they are, because
    ''' ItemLedgerDetail resets them itself.
    ''' </summary>
    Private Sub Clear()
        txtIcode.Clear()
        txtFromDate.Clear()
        txtToDate.Clear()
        LblItmPack.Text = ""
        LblItemName.Text = ""
        Grid.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Enter on an empty box opens masItem as a modal lookup and reads the chosen code back from
    ''' ICode. Any code is then checked against Item_Mas. Escape clears the shared item values and
    ''' closes the form.
    ''' </summary>
    Private Sub txtIcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIcode.KeyPress
        Try
            If e.KeyChar = ChrW(13) Then
                If txtIcode.Text = "" Then
                    ' ProcedureName is set to "IHELP" only while the dialog is open and is cleared
                    ' again once it closes.
                    ProcedureName = "IHELP"
                    Using f As New masItem
                        f.ShowDialog()
                    End Using
                    txtIcode.Text = ICode
                    ProcedureName = ""
                End If
                If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
                CurrCmd = New OleDbCommand("Select * FROM Item_Mas WHERE Itm_Code=?", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", txtIcode.Text)
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    ' The stored code replaces the typed text. A DBNull in any of these three
                    ' fields cannot convert to Text and ends up in the Catch below.
                    txtIcode.Text = CurrDr.Item("Itm_Code")
                    LblItemName.Text = CurrDr.Item("Itm_Name")
                    LblItmPack.Text = CurrDr.Item("Itm_Pack")
                    txtFromDate.Focus()
                    txtFromDate.SelectAll()
                Else
                    ' An unknown code clears the box so that the next Enter goes back to the
                    ' lookup path.
                    MessageBox.Show("No Code Exist")
                    txtIcode.Clear()
                End If
            End If
            If e.KeyChar = ChrW(Keys.Escape) Then
                ICode = ""
                IName = ""
                IPack = ""
                txtIcode.Clear()
                LblItemName.Text = ""
                LblItmPack.Text = ""
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Two passes over Print_File for the item. The first sums every voucher before the start date
    ''' into a single opening row. The second writes one row per voucher in range with running
    ''' balances. Any exception is shown in a message box, and the grid keeps whatever rows were
    ''' already added.
    ''' </summary>
    Private Sub ItemLedgerDetail()

        Try
            ' Everything is zeroed so that pressing OK again rebuilds from scratch rather than
            ' adding to the previous run.
            BalQ = 0
            BalW = 0
            BalPure = 0

            TotPWIss = 0
            TotPWRec = 0
            TotQIss = 0
            TotQRec = 0
            TotWIss = 0
            TotWRec = 0
            StoneBal = 0
            TotStoneIss = 0
            TotStoneRec = 0
            Grid.Rows.Clear()
            CurrentRow = 0

            ''------Opening Date
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            ' Only the item code is a parameter. The date bound is the SQL fragment from
            ' cmdOk_Click. Cancelled rows are returned here and skipped in the loop.
            CurrCmd = New OleDbCommand("Select * from Print_File Where Itm_Code=? And Vchrdt < " & FromDateString & "  Order by Vchrdt,Vtype,Vchrno", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", txtIcode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                While CurrDr.Read
                    StoneRec = 0
                    StoneIss = 0
                    ' Val reads leading digits, so empty text gives 0 and "12.5g" gives 12.5.
                    ' Missing or odd values therefore count as zero or as a partial number rather
                    ' than raising an error.
                    RecQ = Val(CurrDr.Item("Tr_Qrec").ToString)
                    RecW = Val(CurrDr.Item("Tr_Wrec").ToString)
                    RecPure = Val(CurrDr.Item("Tr_PureWRec").ToString)

                    IssQ = Val(CurrDr.Item("Tr_Qiss").ToString)
                    IssW = Val(CurrDr.Item("Tr_Wiss").ToString)
                    ' In this pass only the issue side follows ApplyTounch. The receipt pure
                    ' weight above always comes from Tr_PureWRec.
                    If ApplyTounch = "N" Then
                        IssPure = Val(CurrDr.Item("Tr_Wiss").ToString)
                    Else
                        IssPure = Val(CurrDr.Item("Tr_PureWIss").ToString)
                    End If
                    ' A row's stone weight counts on the receive side when its received quantity
                    ' is positive, and on the issue side when its issued quantity is positive. For
                    ' example, RecQ 2, IssQ 0 and StoneWt 0.5 give StoneRec 0.5 and StoneIss 0.
                    If RecQ > 0 Then StoneRec = Val(CurrDr.Item("StoneWt").ToString)
                    If IssQ > 0 Then StoneIss = Val(CurrDr.Item("StoneWt").ToString)

                    ''------Opening Date

                    xVType = CurrDr.Item("Vtype").ToString
                    ' DBNull and empty flags both become "N" (a DBNull's text is empty). Only "Y"
                    ' skips the row.
                    xCanc = IIf(Not IsDBNull(CurrDr.Item("TR_Canc").ToString), CurrDr.Item("Tr_Canc").ToString, "N")
                    If xCanc = "" Then xCanc = "N"
                    BillDate = CurrDr.Item("VchrDt").ToString
                    If xCanc = "Y" Then
                        Continue While
                    Else
                        ' Voucher types outside both lists change no total. In this pass METAL
                        ' ISSUE, SECURITY RECEIVED and SECURITY RETURN are not in either list,
                        ' unlike in the range pass.
                        If xVType = "PURCHASE INVOICE" Or xVType = "PURCHASE CHALLAN" Or xVType = "OLD PURCHASE" Or xVType = "GIRVI RECEIVED" Or xVType = "OPENING STOCK" Or xVType = "SAMPLE RECEIVE" Then
                            TotQRec = TotQRec + RecQ
                            TotWRec = TotWRec + RecW
                            TotPWRec = TotPWRec + RecPure
                            StoneBal = StoneBal + StoneRec
                        ElseIf xVType = "SALE INVOICE" Or xVType = "SALE CHALLAN" Or xVType = "STOCK TRANSFER" Or xVType = "GIRVI TRANSFER" Or xVType = "SAMPLE ISSUE" Then
                            TotQIss = TotQIss + IssQ
                            TotWIss = TotWIss + IssW
                            TotPWIss = TotPWIss + IssPure
                            StoneBal = StoneBal - StoneIss
                        End If
                        ' Recomputed from the totals after each row. For example, a purchase of
                        ' qty 10 / wt 50 followed by a sale of qty 4 / wt 20 leaves BalQ 6 and
                        ' BalW 30.
                        BalQ = TotQRec - TotQIss
                        BalW = TotWRec - TotWIss
                        BalPure = TotPWRec - TotPWIss
                    End If
                End While

                ' The opening row is written whether or not there were earlier vouchers, so the
                ' grid always starts with it (all zeros when none). It only fills the type label
                ' and the balance columns 11-14.
                Grid.Rows.Add()
                Grid.Item(2, CurrentRow).Value = "OPENING STOCK"
                Grid.Item(11, CurrentRow).Value = BalQ
                Grid.Item(12, CurrentRow).Value = BalW
                Grid.Item(13, CurrentRow).Value = BalPure
                Grid.Item(14, CurrentRow).Value = StoneBal
                CurrentRow = CurrentRow + 1
            Else
                Grid.Rows.Add()
                Grid.Item(2, CurrentRow).Value = "OPENING STOCK"
                Grid.Item(11, CurrentRow).Value = BalQ
                Grid.Item(12, CurrentRow).Value = BalW
                Grid.Item(13, CurrentRow).Value = BalPure
                Grid.Item(14, CurrentRow).Value = StoneBal
                CurrentRow = CurrentRow + 1
            End If
            ''------Opening Date

            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            ' Here cancelled rows are filtered in SQL. In SQL, a row whose Tr_Canc is NULL fails
            ' the <> 'Y' test, so such rows are not returned by this query.
            CurrCmd = New OleDbCommand("Select * from Print_File Where Itm_Code=? And (Vchrdt BETWEEN " & FromDateString & " And " & ToDateString & ") And Tr_Canc<>'Y' Order by Vchrdt,Vtype,Vchrno", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", txtIcode.Text)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                While CurrDr.Read
                    StoneRec = 0
                    StoneIss = 0
                    RecQ = Val(CurrDr.Item("Tr_Qrec").ToString)
                    RecW = Val(CurrDr.Item("Tr_Wrec").ToString)
                    ' In the range pass, both receipt and issue pure weights follow ApplyTounch.
                    If ApplyTounch = "N" Then
                        RecPure = Val(CurrDr.Item("Tr_Wrec").ToString)
                    Else
                        RecPure = Val(CurrDr.Item("Tr_PureWRec").ToString)
                    End If
                    IssQ = Val(CurrDr.Item("Tr_Qiss").ToString)
                    IssW = Val(CurrDr.Item("Tr_Wiss").ToString)
                    If ApplyTounch = "N" Then
                        IssPure = Val(CurrDr.Item("Tr_Wiss").ToString)
                    Else
                        IssPure = Val(CurrDr.Item("Tr_PureWIss").ToString)
                    End If

                    If RecQ > 0 Then StoneRec = Val(CurrDr.Item("StoneWt").ToString)
                    If IssQ > 0 Then StoneIss = Val(CurrDr.Item("StoneWt").ToString)
                    ' Stone totals and the stone balance move for every returned row before the
                    ' type is checked, so they also include rows whose type matches neither list.
                    TotStoneRec = TotStoneRec + StoneRec
                    TotStoneIss = TotStoneIss + StoneIss
                    StoneBal = StoneBal + StoneRec - StoneIss

                    xVType = CurrDr.Item("Vtype").ToString
                    xCanc = IIf(Not IsDBNull(CurrDr.Item("TR_Canc").ToString), CurrDr.Item("Tr_Canc").ToString, "N")
                    If xCanc = "" Then xCanc = "N"
                    BillDate = CurrDr.Item("VchrDt").ToString
                    If xCanc = "Y" Then
                        Continue While
                    Else
                        ' Receive group: received columns show the raw text from the row, and the
                        ' issue columns are set to zero.
                        If xVType = "PURCHASE INVOICE" Or xVType = "PURCHASE CHALLAN" Or xVType = "METAL ISSUE" Or xVType = "OLD PURCHASE" Or xVType = "GIRVI RECEIVED" Or xVType = "OPENING STOCK" Or xVType = "SECURITY RECEIVED" Or xVType = "SAMPLE RECEIVE" Then
                            TotQRec = TotQRec + RecQ
                            TotWRec = TotWRec + RecW
                            TotPWRec = TotPWRec + RecPure
                            ''------Display Data in Grid Column
                            Grid.Rows.Add()
                            ' Format on the date object gives dd/MM/yyyy. Columns 15-18 feed
                            ' Grid_KeyPress and the print export.
                            Grid.Item(0, CurrentRow).Value = Format(CurrDr.Item("Vchrdt"), "dd/MM/yyyy")
                            Grid.Item(1, CurrentRow).Value = CurrDr.Item("Vchrno").ToString
                            Grid.Item(2, CurrentRow).Value = CurrDr.Item("Vtype").ToString
                            Grid.Item(3, CurrentRow).Value = CurrDr.Item("Tr_Qrec").ToString
                            Grid.Item(4, CurrentRow).Value = CurrDr.Item("Tr_Wrec").ToString
                            Grid.Item(5, CurrentRow).Value = CurrDr.Item("Tr_PureWrec").ToString
                            Grid.Item(6, CurrentRow).Value = CurrDr.Item("StoneWt").ToString
                            Grid.Item(7, CurrentRow).Value = 0
                            Grid.Item(8, CurrentRow).Value = 0
                            Grid.Item(9, CurrentRow).Value = 0
                            Grid.Item(10, CurrentRow).Value = 0
                            Grid.Item(15, CurrentRow).Value = CurrDr.Item("Pr_Name").ToString
                            Grid.Item(16, CurrentRow).Value = CurrDr.Item("Tr_Trdcp").ToString
                            Grid.Item(17, CurrentRow).Value = CurrDr.Item("Cno").ToString
                            Grid.Item(18, CurrentRow).Value = CurrDr.Item("Pr_Code").ToString
                        ElseIf xVType = "SALE INVOICE" Or xVType = "SALE CHALLAN" Or xVType = "STOCK TRANSFER" Or xVType = "GIRVI TRANSFER" Or xVType = "SECURITY RETURN" Or xVType = "SAMPLE ISSUE" Then
                            TotQIss = TotQIss + IssQ
                            TotWIss = TotWIss + IssW
                            TotPWIss = TotPWIss + IssPure
                            ''------Display Data in Grid Column
                            Grid.Rows.Add()
                            Grid.Item(0, CurrentRow).Value = Format(CurrDr.Item("Vchrdt"), "dd/MM/yyyy")
                            Grid.Item(1, CurrentRow).Value = CurrDr.Item("Vchrno").ToString

                            Dim VName As String = CurrDr.Item("Vtype").ToString
                            If VName = "SAMPLE" Then VName = "APPROVAL"
                            Grid.Item(2, CurrentRow).Value = VName

                            Grid.Item(3, CurrentRow).Value = 0
                            Grid.Item(4, CurrentRow).Value = 0
                            Grid.Item(5, CurrentRow).Value = 0
                            Grid.Item(6, CurrentRow).Value = 0
                            Grid.Item(7, CurrentRow).Value = CurrDr.Item("Tr_Qiss").ToString
                            Grid.Item(8, CurrentRow).Value = CurrDr.Item("Tr_Wiss").ToString
                            Grid.Item(9, CurrentRow).Value = CurrDr.Item("Tr_PureWiss").ToString
                            Grid.Item(10, CurrentRow).Value = CurrDr.Item("StoneWt").ToString
                            Grid.Item(15, CurrentRow).Value = CurrDr.Item("Pr_Name").ToString
                            Grid.Item(16, CurrentRow).Value = CurrDr.Item("Tr_Trdcp").ToString
                            Grid.Item(17, CurrentRow).Value = CurrDr.Item("Cno").ToString
                            Grid.Item(18, CurrentRow).Value = CurrDr.Item("Pr_Code").ToString
                        End If
                        ' The running balance takes the previous row's balance and applies this
                        ' row's received minus issued. For example, an opening BalQ of 6, then a
                        ' purchase with RecQ 3, then a sale with IssQ 2 gives 9 and then 7.
                        BalQ = BalQ + RecQ - IssQ
                        BalW = BalW + RecW - IssW
                        BalPure = BalPure + RecPure - IssPure
                        Grid.Item(11, CurrentRow).Value = BalQ
                        Grid.Item(12, CurrentRow).Value = BalW
                        Grid.Item(13, CurrentRow).Value = BalPure
                        Grid.Item(14, CurrentRow).Value = StoneBal
                        ' Advances the write cursor only after the balances are stored on the row
                        ' just added.
                        CurrentRow = CurrentRow + 1
                    End If
                End While

                ''-------Total Row
                Grid.Rows.Add()
                Grid.Item(3, CurrentRow).Value = TotQRec
                Grid.Item(4, CurrentRow).Value = TotWRec
                Grid.Item(5, CurrentRow).Value = TotPWRec
                Grid.Item(6, CurrentRow).Value = TotStoneRec
                Grid.Item(7, CurrentRow).Value = TotQIss
                Grid.Item(8, CurrentRow).Value = TotWIss
                Grid.Item(9, CurrentRow).Value = TotPWIss
                Grid.Item(10, CurrentRow).Value = TotStoneIss
                Grid.Rows(CurrentRow).DefaultCellStyle.BackColor = Color.Yellow
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub ShowQuantity()
        Try

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Enter forwards to cmdOk_Click, passing the key event args on as its EventArgs.
    ''' </summary>
    Private Sub txtBatch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            If e.KeyChar = ChrW(13) Then
                cmdOk_Click(sender, e)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Resets to the default range and sets the pickers from the text. Unlike cmdOk_Click, this
    ''' always rebuilds the text as month/day/year before DateValue, whatever SysDateFormate says.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Clear()
        txtIcode.Focus()

        txtFromDate.Text = Format(FinStart, "dd/MM/yyyy")
        txtToDate.Text = Format(Now, "dd/MM/yyyy")
        D1 = Mid(txtFromDate.Text, 1, 2)
        D2 = Mid(txtFromDate.Text, 4, 2)
        D3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = D2 & "/" & D1 & "/" & D3
        ' Setting the picker fires dtpFromDate_ValueChanged, which writes the picker's date back
        ' into the text box as dd/MM/yyyy.
        dtpFromDate.Value = DateValue(NewDt)

        D1 = Mid(txtToDate.Text, 1, 2)
        D2 = Mid(txtToDate.Text, 4, 2)
        D3 = Mid(txtToDate.Text, 7, 4)
        NewDt = D2 & "/" & D1 & "/" & D3
        dtpToDate.Value = DateValue(NewDt)
    End Sub
    ''' <summary>
    ''' Validates the item and both dates, converts the dates into pickers and SQL fragments, then
    ''' builds the ledger. Each failed check focuses the offending box and stops before any query
    ''' runs.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If txtIcode.Text = "" Then
            MsgBox("Select Item.")
            txtIcode.Focus()
            Exit Sub
        End If
        ' Only the length is checked. Any 10-character text gets past this point and is parsed by
        ' position, with DateValue raising an error if it is not a date.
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
        ' Cuts characters 1-2, 4-5 and 7-10, which assumes the dd/MM/yyyy layout that the picker
        ' handlers write.
        D1 = Mid(txtFromDate.Text, 1, 2)
        D2 = Mid(txtFromDate.Text, 4, 2)
        D3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = D1 & "/" & D2 & "/" & D3

        ' When SysDateFormate is "A", the order is swapped to month/day/year before DateValue
        ' parses it. Otherwise it is kept as day/month/year.
        If SysDateFormate = "A" Then NewDt = D2 & "/" & D1 & "/" & D3

        dtpFromDate.Value = DateValue(NewDt)

        D1 = Mid(txtToDate.Text, 1, 2)
        D2 = Mid(txtToDate.Text, 4, 2)
        D3 = Mid(txtToDate.Text, 7, 4)
        NewDt = D1 & "/" & D2 & "/" & D3

        If SysDateFormate = "A" Then NewDt = D2 & "/" & D1 & "/" & D3

        dtpToDate.Value = DateValue(NewDt)

        ' SQL Server targets get a quoted MM/dd/yyyy literal. Any other DatabaseType gets a
        ' DateValue('...') call built from the date's default string form.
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

        ' Copies the chosen range into the shared dFromDate and dToDate.
        dFromDate = dtpFromDate.Value
        dToDate = dtpToDate.Value

        ' Reset here. Grid_KeyPress sets it to True just before opening a voucher form.
        BillLedger = False

        Call ItemLedgerDetail()
        Call ShowQuantity()
        Grid.Focus()
    End Sub
    ''' <summary>
    ''' Enter runs the shared ConvertDate, which sets ReturnDate and xValidDate. The text then takes
    ''' ReturnDate, and a valid xValidDate moves the picker. Escape clears the box and returns to
    ''' the item code.
    ''' </summary>
    Private Sub txtFromDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromDate.KeyPress
        Try
            If e.KeyChar = ChrW(Keys.Enter) Then
                ConvertDate(Me.txtFromDate.Text)
                Me.txtFromDate.Text = ReturnDate
                If IsDate(xValidDate) Then
                    Me.dtpFromDate.Value = xValidDate
                Else
                    MsgBox("Eh? Error in date.")
                    txtFromDate.Focus()
                    Exit Sub
                End If
                ' The picker already holds the new date when this message appears. The check only
                ' holds focus here, and cmdOk_Click does not repeat it.
                If dtpFromDate.Value < FinStart Or dtpFromDate.Value > FinEnd Then
                    MsgBox("Crossing Financial Year Limitations. Please Check?")
                    Exit Sub
                End If
                Me.txtToDate.Focus()
            End If
            If e.KeyChar = ChrW(Keys.Escape) Then
                Me.txtFromDate.Clear()
                Me.txtIcode.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as the from-date box. A date that passes moves focus to the OK button, and Escape
    ''' steps back to the from-date box.
    ''' </summary>
    Private Sub txtToDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToDate.KeyPress
        Try
            If e.KeyChar = ChrW(Keys.Enter) Then
                ConvertDate(Me.txtToDate.Text)
                Me.txtToDate.Text = ReturnDate
                If IsDate(xValidDate) Then
                    Me.dtpToDate.Value = xValidDate
                Else
                    MsgBox("Eh? Error in date.")
                    txtToDate.Focus()
                    Exit Sub
                End If
                If dtpToDate.Value < FinStart Or dtpToDate.Value > FinEnd Then
                    MsgBox("Crossing Financial Year Limitations. Please Check?")
                    Exit Sub
                End If
                Me.cmdOk.Focus()
            End If
            If e.KeyChar = ChrW(Keys.Escape) Then
                Me.txtToDate.Clear()
                Me.txtFromDate.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the text in the dd/MM/yyyy form that cmdOk_Click slices by fixed positions.
    ''' </summary>
    Private Sub dtpFromDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFromDate.ValueChanged
        txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
    End Sub
    Private Sub dtpToDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Empties Tempfile on the TCn connection, inserts one row per grid line, then opens the report
    ''' viewer.
    ''' </summary>
    Private Sub cmdPrintRep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintRep.Click
        Dim CDt As String
        Dim CBill As String
        Dim [CType] As String
        Dim CRecQ As String
        Dim CRecW As String
        Dim CRecP As String
        Dim CStoneRec As String
        Dim CIssQ As String
        Dim CIssW As String
        Dim CIssP As String
        Dim CStoneIss As String
        Dim CBalQ As String
        Dim CBalW As String
        Dim CBalP As String
        Dim CParty As String
        Dim CRate As String

        IName = LblItemName.Text
        Dim i As Integer
        Dim rf As rptViewer
        Try
            If TCn.State = ConnectionState.Closed Then TCn.Open()

            CurrCmd = New OleDbCommand("Delete from Tempfile", TCn)
            CurrCmd.ExecuteNonQuery()

            ' Rows whose column-3 cell is empty are not exported. Column 14, the stone balance, is
            ' never exported.
            For i = 0 To Grid.Rows.Count - 1
                If Grid.Item(3, i).Value <> "" Then

                    ' Each cell is read into a String, and the later & "" or Val calls turn a
                    ' missing value into empty text or 0.
                    CDt = Grid.Item(0, i).Value
                    CBill = Grid.Item(1, i).Value
                    [CType] = Grid.Item(2, i).Value
                    CRecQ = Grid.Item(3, i).Value
                    CRecW = Grid.Item(4, i).Value
                    CRecP = Grid.Item(5, i).Value
                    CStoneRec = Grid.Item(6, i).Value
                    CIssQ = Grid.Item(7, i).Value
                    CIssW = Grid.Item(8, i).Value
                    CIssP = Grid.Item(9, i).Value
                    CStoneIss = Grid.Item(10, i).Value
                    CBalQ = Grid.Item(11, i).Value
                    CBalW = Grid.Item(12, i).Value
                    CBalP = Grid.Item(13, i).Value
                    CParty = Grid.Item(15, i).Value
                    CRate = Grid.Item(16, i).Value

                    ' OleDb binds "?" placeholders by position, so the AddWithValue calls below
                    ' must stay in the same order as this 24-column list. CRecQ and CIssP go in as
                    ' text, and most other amounts go through Val.
                    CurrCmd = New OleDbCommand("insert Into TempFile (Company_Name,TFLD0,TFLD1,TFLD2,TFLD3,TFLD4,TFLD5,TFLD6,TN1,TN2,TN3,TN4,TN5,TFLD7,TN6,TN7,TN8,TN9,TFLD8,TFLD9,TFLD10,TFLD11,TFLD12,TN30) " &
                            "Values (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", TCn)
                    With CurrCmd.Parameters
                        .AddWithValue("?", CompName & "")
                        .AddWithValue("?", CompAddress & "")
                        .AddWithValue("?", CompDlNo & "")
                        .AddWithValue("?", CompGstNo & "")
                        .AddWithValue("?", CDt & "")
                        .AddWithValue("?", CBill & "")
                        .AddWithValue("?", [CType] & "")
                        .AddWithValue("?", CRecQ & "")
                        .AddWithValue("?", Val(CRecW))
                        .AddWithValue("?", Val(CRecP))
                        .AddWithValue("?", Val(CStoneRec))
                        .AddWithValue("?", Val(CIssQ))
                        .AddWithValue("?", Val(CIssW))
                        .AddWithValue("?", CIssP & "")
                        .AddWithValue("?", Val(CStoneIss))
                        .AddWithValue("?", Val(CBalQ))
                        .AddWithValue("?", Val(CBalW))
                        .AddWithValue("?", Val(CBalP))
                        .AddWithValue("?", CParty & "")
                        .AddWithValue("?", CRate & "")
                        .AddWithValue("?", IName & "")
                        .AddWithValue("?", txtIcode.Text)
                        .AddWithValue("?", LblItmPack.Text)
                        ' TN30 receives the grid row index, which keeps each exported line tied to
                        ' its row position.
                        .AddWithValue("?", i)
                    End With
                    CurrCmd.ExecuteNonQuery()
                End If
            Next
            ' ReportName is set before the viewer is created and shown as an MDI child of the main
            ' form.
            ReportName = "ITEM LEDGER"
            rf = New rptViewer
            rf.MdiParent = My.Forms.MainForm
            rf.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Enter reads the row in CurrentRow (kept by Grid_CellEnter), loads the shared ledger values,
    ''' and opens the voucher form that matches the type, with BillLedger set to True. Escape closes
    ''' the ledger.
    ''' </summary>
    Private Sub Grid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Grid.KeyPress
        Try
            ' Cleared on every key press, so a key other than Enter leaves these shared values
            ' empty.
            LedgerBillNo = ""
            LedgerCno = ""
            VchrType = ""
            LedgerSeries = ""

            If e.KeyChar = ChrW(13) Then
                LedgerBillNo = Grid.Item(1, CurrentRow).Value
                VchrType = Grid.Item(2, CurrentRow).Value
                LedgerCno = Grid.Item(17, CurrentRow).Value
                LedgerParty = Grid.Item(15, CurrentRow).Value

                ' The opening row has no voucher behind it, so only a message is shown. Types not
                ' listed here open nothing.
                If VchrType = "OPENING STOCK" Then
                    MsgBox("You Can't See Opening Balance")
                ElseIf VchrType = "SALE INVOICE" Or VchrType = "SALE CHALLAN" Then
                    Dim frmSale As New trnSaleBarcode
                    frmSale.MdiParent = My.Forms.MainForm
                    BillLedger = True
                    frmSale.Show()
                ElseIf VchrType = "PURCHASE INVOICE" Or VchrType = "PURCHASE CHALLAN" Then
                    Dim frmPurchase As New trnPurchase
                    frmPurchase.MdiParent = My.Forms.MainForm
                    BillLedger = True
                    frmPurchase.Show()
                ElseIf VchrType = "GIRVI RECEIVED" Then
                    Dim frmGirviRecd As New trnGirviRecd
                    frmGirviRecd.MdiParent = My.Forms.MainForm
                    BillLedger = True
                    frmGirviRecd.Show()
                ElseIf VchrType = "GIRVI TRANSFER" Then
                    Dim frmGirviTfr As New trnGirviTfr
                    frmGirviTfr.MdiParent = My.Forms.MainForm
                    BillLedger = True
                    frmGirviTfr.Show()
                Else
                    If CurrentRow > 0 Then CurrentRow = CurrentRow
                End If
            End If
            If e.KeyChar = ChrW(Keys.Escape) Then
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps CurrentRow on the row of the cell just entered, so Grid_KeyPress looks up the voucher
    ''' on that row.
    ''' </summary>
    Private Sub Grid_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellEnter
        EnterKey = False
        CurrentRow = e.RowIndex
    End Sub
    ''' <summary>
    ''' Enter moves right one cell. On the last column it wraps to the first column of the next row,
    ''' and on the last cell of the last row it stays put. For example, with 19 columns, Enter on
    ''' column 18 of row 2 goes to column 0 of row 3.
    ''' </summary>
    Private Sub Grid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grid.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim ColCount As Integer = Grid.ColumnCount
            Dim RowCount As Integer = Grid.RowCount
            Dim Cell As DataGridViewCell = Grid.CurrentCell

            If Cell.ColumnIndex = ColCount - 1 Then
                If Cell.RowIndex < RowCount - 1 Then
                    Me.Grid.CurrentCell = Me.Grid(0, Cell.RowIndex + 1)
                End If
            Else

                Me.Grid.CurrentCell = Me.Grid(Cell.ColumnIndex + 1, Cell.RowIndex)
            End If
            ' Marks the Enter key as handled in this KeyDown handler.
            e.Handled = True
        End If
    End Sub

End Class
