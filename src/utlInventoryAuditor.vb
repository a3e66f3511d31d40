' Reconciles item stock balances between the batch table Batch_Trn, the transaction table Item_Trn
' (or Print_File) and the item master Item_Mas. Each handler walks the items, sums receipts minus
' issues by voucher type, and then does one of three things: writes the result into Item_Mas,
' lists items whose batch totals disagree, or inserts a STOCK ADJUSTMENT row that closes the gap.
' Most handlers share CurrConn, CurrCmd and the reader fields. They keep an outer reader open
' while opening a new one for each item. Button4_Click alone uses its own connection and
' transaction, so its updates commit or roll back together. Button5_Click_1 rebuilds the per-item,
' per-date ConsItem summary from Item_Trn.
Imports System.Data.OleDb
Public Class utlInventoryAuditor

    ''' <summary>
    ''' Reader fields shared by several handlers; each is reassigned for every item and closed
    ''' before the next item is read.
    ''' </summary>
    Dim oDr As OleDbDataReader
    Dim dr1 As OleDbDataReader
    ''' <summary>
    ''' Used only by Button4_Click, which opens Cnn, begins tTrans on it and binds tCmd to both, so
    ''' every query and update of that run shares the transaction.
    ''' </summary>
    Dim tCmd As New OleDbCommand
    Dim Cnn As New OleDbConnection
    Dim tTrans As OleDbTransaction
    ''' <summary>
    ''' Recreated on each run of Button2_Click or Button4_Click and bound to dgv2, which then serves
    ''' as the item list the loop indexes by row.
    ''' </summary>
    Private WithEvents bnd As BindingSource
    Private Sub utlInventoryAuditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Resets the stored balances, recomputes each item's quantity, weight and pure weight from
    ''' non-cancelled Item_Trn rows, and writes them back to Item_Mas. It also adds a row to dgv for
    ''' every item whose Batch_Trn totals disagree.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim i As Integer = 0
        Dim l As Integer = 0
        Dim Icode As String = ""
        ' CBal holds the per-company balance column name; this handler sets it but its own SQL
        ' does not use it.
        CBal = "BAL" + CompCode

        If CurrConn.State = ConnectionState.Closed Then : CurrConn.Open() : End If
        ' Negative batch balances are clamped to zero first, so the batch sums compared below
        ' never include negative rows.
        CurrCmd = New OleDbCommand("UPDATE Batch_Trn SET Bt_QBal=" & 0 & " WHERE Bt_QBal < 0 ", CurrConn) : CurrCmd.ExecuteNonQuery()
        CurrCmd = New OleDbCommand("UPDATE Batch_Trn SET Bt_WBal=" & 0 & " WHERE Bt_WBal < 0 ", CurrConn) : CurrCmd.ExecuteNonQuery()
        CurrCmd = New OleDbCommand("UPDATE Batch_Trn SET Bt_PureWt=" & 0 & " WHERE Bt_PureWt < 0 ", CurrConn) : CurrCmd.ExecuteNonQuery()


        ' Every item's stored balance is zeroed before the loop; items that have no Item_Trn rows
        ' are not in the list below and so keep zero.
        CurrCmd = New OleDbCommand("UPDATE Item_Mas SET Itm_QBal=" & 0 & " ", CurrConn) : CurrCmd.ExecuteNonQuery()
        CurrCmd = New OleDbCommand("UPDATE Item_Mas SET Itm_WBal=" & 0 & " ", CurrConn) : CurrCmd.ExecuteNonQuery()
        CurrCmd = New OleDbCommand("UPDATE Item_Mas SET Itm_PureWt=" & 0 & " ", CurrConn) : CurrCmd.ExecuteNonQuery()

        dgv.Rows.Clear()

        ' Only items that appear in Item_Trn are loaded, in name order; columns 0 to 2 of dgv2
        ' follow this select list.
        Dim CItem As New OleDb.OleDbDataAdapter("Select Itm_Code,Itm_Name,Itm_Pack,Itm_QBal,Itm_WBal,Itm_PureWt From Item_Mas WHERE Itm_Code IN (SELECT Itm_Code FROM Item_Trn) Order by Itm_Name", CurrConn)
        Dim dsCitem As New DataSet
        Dim dGridCitem As OleDbCommandBuilder = New OleDbCommandBuilder(CItem)
        Dim ItemName, ItemPack As String
        Dim CAQty, CAWt, CAPuer, tQty, TWt, tPuer As Double
        Dim qty, Wt, Puer1, Qnty, Weight, Purew As Double
        dsCitem.Clear()
        CItem.FillSchema(dsCitem, SchemaType.Source, "Item_Mas")
        CItem.Fill(dsCitem, "Item_Mas")

        bnd = New BindingSource
        bnd.DataMember = "Item_Mas"
        bnd.DataSource = dsCitem
        dgv2.DataSource = bnd
        ProgressBar1.Visible = True
        ProgressBar1.Maximum = dgv2.RowCount()
        ProgressBar1.Value = 0
        Try
            ' DBNull.ToString gives an empty string and Val of that is 0, so these fills change
            ' the stored rows, not the sums computed below.
            CurrCmd = New OleDbCommand("UPDATE Item_Trn SET Tr_Wiss='0' WHERE Tr_Wiss IS Null ", CurrConn) : CurrCmd.ExecuteNonQuery()
            CurrCmd = New OleDbCommand("UPDATE Item_Trn SET Tr_WRec='0' WHERE Tr_Wrec IS Null ", CurrConn) : CurrCmd.ExecuteNonQuery()
            CurrCmd = New OleDbCommand("UPDATE Item_Trn SET Tr_PureWIss='0' WHERE Tr_PureWIss IS Null ", CurrConn) : CurrCmd.ExecuteNonQuery()
            CurrCmd = New OleDbCommand("UPDATE Item_Trn SET Tr_PureWRec='0' WHERE Tr_PureWRec IS Null ", CurrConn) : CurrCmd.ExecuteNonQuery()
            CurrCmd = New OleDbCommand("UPDATE Item_Trn SET Tr_QIss='0' WHERE Tr_QIss IS Null ", CurrConn) : CurrCmd.ExecuteNonQuery()
            CurrCmd = New OleDbCommand("UPDATE Item_Trn SET Tr_QRec='0' WHERE Tr_QRec IS Null ", CurrConn) : CurrCmd.ExecuteNonQuery()
            CurrCmd = New OleDbCommand("UPDATE Item_Trn SET StoneWt='0' WHERE StoneWt IS Null ", CurrConn) : CurrCmd.ExecuteNonQuery()
            ' Visits grid rows 0 through RowCount - 2, so the final grid row is never read.
            For i = 0 To dgv2.RowCount() - 2
                Icode = dgv2.Item(0, i).Value.ToString
                ItemName = dgv2.Item(1, i).Value.ToString
                ItemPack = dgv2.Item(2, i).Value.ToString
                CurrCmd = New OleDbCommand("Select * FROM Batch_Trn WHERE Itm_Code=?", CurrConn) : AddParam(CurrCmd, Icode) : CurrCmd.ExecuteNonQuery()
                oDr = CurrCmd.ExecuteReader()
                ' The batch sums are rounded to 3 decimals after each row is added, which keeps
                ' the comparison below at the same precision.
                CAQty = 0 : CAWt = 0 : CAPuer = 0
                Do While oDr.Read
                    CAQty = Math.Round(CAQty + Val(oDr("Bt_QBal").ToString), 3)

                    CAWt = Math.Round(CAWt + Val(oDr("Bt_WBal").ToString), 3)

                    CAPuer = Math.Round(CAPuer + Val(oDr("Bt_PureWt").ToString), 3)

                Loop : oDr.Close()

                ' In SQL, a NULL Tr_Canc fails "<>'Y'", so rows with no cancel flag are matched
                ' by IS NULL and kept in the balance; only cancelled ones are left out.
                CurrCmd = New OleDbCommand("Select * FROM Item_Trn WHERE Itm_Code=? And (Tr_Canc<>'Y' OR Tr_Canc IS NULL) ", CurrConn) : AddParam(CurrCmd, Icode) : CurrCmd.ExecuteNonQuery()
                oDr = CurrCmd.ExecuteReader()
                tQty = 0 : qty = 0
                TWt = 0 : Wt = 0 : tPuer = 0 : Puer1 = 0 : Qnty = 0 : Weight = 0 : Purew = 0
                Dim issuestontes, receivestones, StoneBal As Double
                receivestones = 0 : issuestontes = 0

                Do While oDr.Read

                    Qnty = Qnty + Val(oDr("Tr_Qrec").ToString)
                    qty = qty + Val(oDr("Tr_Qiss").ToString)
                    Weight = Weight + Val(oDr("Tr_Wrec").ToString)
                    Wt = Wt + Val(oDr("Tr_Wiss").ToString)
                    Purew = Purew + Val(oDr("Tr_PureWRec").ToString)
                    Puer1 = Puer1 + Val(oDr("Tr_PureWIss").ToString)

                    ' StoneWt is summed over the receipt rows and over the issue rows; the
                    ' difference reaches Itm_GemBal through StoneBal.
                    If Val(oDr("Tr_Qrec").ToString) > 0 Then
                        receivestones = receivestones + Val(oDr("StoneWt").ToString)
                    End If
                    If Val(oDr("Tr_Qiss").ToString) > 0 Then
                        issuestontes = issuestontes + Val(oDr("StoneWt").ToString)
                    End If
                Loop : oDr.Close()

                ' Each balance is receipts minus issues. For example, received 10 and 5 and issued
                ' 3 gives tQty 12.
                tQty = Qnty - qty
                TWt = Weight - Wt
                tPuer = Purew - Puer1
                StoneBal = receivestones - issuestontes
                ' The comparison is made at 3 decimals. With tQty 12 against a batch sum of 11.5
                ' the item is listed; a gap of 0.0004 rounds away and is not.
                If (Math.Round(tQty, 3) <> Math.Round(CAQty, 3)) Or (Math.Round(TWt, 3) <> Math.Round(CAWt, 3)) _
                    Or (Math.Round(tPuer, 3) <> Math.Round(CAPuer, 3)) Then
                    ' l counts the listed items and also serves as the dgv row index, which holds
                    ' because dgv was cleared before the loop.
                    dgv.Rows.Add()
                    dgv.Item(0, l).Value = Icode
                    dgv.Item(1, l).Value = ItemName
                    dgv.Item(2, l).Value = ItemPack
                    dgv.Item(3, l).Value = Math.Round(CAQty, 2).ToString
                    dgv.Item(4, l).Value = Math.Round(tQty, 2).ToString
                    dgv.Item(5, l).Value = Math.Round(CAWt, 2).ToString
                    dgv.Item(6, l).Value = Math.Round(TWt, 2).ToString
                    dgv.Item(7, l).Value = Math.Round(CAPuer, 2).ToString
                    dgv.Item(8, l).Value = Math.Round(tPuer, 2).ToString

                    l = l + 1
                End If
                ' Item_Mas is updated with the transaction-derived figures whether or not the item
                ' was listed. Itm_GemBal receives the stone difference.
                CurrCmd = New OleDbCommand("UPDATE Item_Mas SET Itm_QBal=" & tQty & ", Itm_WBal=" & TWt & ",Itm_PureWt=" & tPuer & ",Itm_GemBal=" & StoneBal & _
                                           " WHERE Itm_Code=? ", CurrConn) : AddParam(CurrCmd, Icode) : CurrCmd.ExecuteNonQuery()

                ' When the increment would pass Maximum, the exception is caught here and the bar
                ' is set directly, so the item loop goes on.
                Try : ProgressBar1.Value += 1
                Catch ex As Exception
                    ProgressBar1.Value = dgv2.RowCount - 100
                End Try
            Next
        Catch ex As Exception
            ' Any other error ends the loop. Updates already executed stay in place because no
            ' transaction is used, and the message shows the item code that was current.
            MessageBox.Show(ex.Message + "  " + Icode)
        End Try
        MsgBox("Work Done. Total Reords Different Records : " + l.ToString() + "")

    End Sub
    ''' <summary>
    ''' For every item, compares the summed Batch_Trn Bt_Bal with receipts minus issues from
    ''' Item_Trn. It then inserts one STOCK ADJUSTMENT row that makes the transactions match the
    ''' batches.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CurrQ, TotQ, CalcQ, AdjQ, CState, INQty, OutQty, Free As Double
        Dim ICode, trancanc, trantype, trws As String
        Dim btable As New DataTable
        Dim dset As New DataSet
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = 1000
        ProgressBar1.Value = 0
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("Select * FROM Item_Mas", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While (CurrDr.Read = True)
            ICode = CurrDr("Itm_Code").ToString

            CurrCmd = New OleDbCommand("Select * FROM Batch_Trn WHERE Itm_Code=?", CurrConn)
            AddParam(CurrCmd, ICode)
            dr1 = CurrCmd.ExecuteReader
            ' CurrQ is the batch-side total for this item; TotQ and CalcQ collect transaction
            ' receipts and issues.
            CurrQ = 0
            Do While (dr1.Read = True)
                CurrQ = CurrQ + Val(dr1("Bt_Bal").ToString)
            Loop
            dr1.Close()
            CurrCmd = New OleDbCommand("Select * FROM Item_Trn WHERE Itm_Code=?", CurrConn)
            AddParam(CurrCmd, ICode)
            dr1 = CurrCmd.ExecuteReader
            TotQ = 0 : CalcQ = 0
            Do While (dr1.Read = True)
                INQty = Val(dr1("Tr_Qrec").ToString)
                OutQty = Val(dr1("Tr_Qiss").ToString)
                Free = Val(dr1("Tr_Free").ToString)
                trantype = dr1("Vtype").ToString
                ' IsDBNull on a string result is False, so the field's text is always taken; the
                ' next two lines turn an empty flag into "N".
                trancanc = IIf(Not (IsDBNull(dr1("TR_Canc").ToString)), dr1("Tr_Canc").ToString, "N")
                trws = IIf(Not (IsDBNull(dr1("TR_WS").ToString)), dr1("Tr_WS").ToString, "N")
                If trancanc = "" Then trancanc = "N"
                If trws = "" Then trws = "N"
                If trancanc = "N" And trws = "N" Then
                    ' And binds tighter than Or, so the INQty > 0 test applies only to STOCK
                    ' ADJUSTMENT. OPENING STOCK counts here as a plain receipt, and Free is added
                    ' on both the receipt and the issue side.
                    If trantype = "OPENING STOCK" Or trantype = "PURCHASE INVOICE" Or trantype = "CREDIT NOTE" Or trantype = "PURCHASE CHALLAN" _
                        Or trantype = "PURCHASE STOCK TRANSFER" Or _
                   trantype = "CREDIT NOTE" Or trantype = "SALE STK TFR RTN" Or trantype = "ADD" Or trantype = "STOCK ADJUSTMENT" And INQty > 0 Then
                        TotQ = TotQ + INQty + Free
                    ElseIf trantype = "SALE INVOICE" Or trantype = "SALE CHALLAN" Or trantype = "DEBIT NOTE" _
                    Or trantype = "SAMPLE ISSUED" Or trantype = "STOCK TRANSFER" Or _
                   trantype = "DEBIT NOTE" Or trantype = "PURCHASE STK TFR RTN" Or trantype = "LESS" Or trantype = "BKGEXP" Or trantype = "STOCK ADJUSTMENT" And OutQty > 0 Then
                        CalcQ = CalcQ + OutQty + Free
                    End If
                End If

            Loop
            dr1.Close()
            ' CState is the quantity implied by transactions.
            CState = TotQ - CalcQ

            ' If the batches hold 20 and the transactions give 17, AdjQ is 3, which is inserted as
            ' a receipt; 15 against 17 gives -2, inserted as an issue of 2; an AdjQ of 0 inserts
            ' nothing.
            AdjQ = CurrQ - CState
            If AdjQ > 0 Then
                ' Every adjustment row gets the same CNO, FinYear + "AJD001", and is dated
                ' FinStart; AddParam order must match the five ? marks.
                CurrCmd = New OleDbCommand("INSERT INTO Item_Trn (COMPANY_CODE,CNO,CDT,ITM_CODE,Tr_Qrec,Tr_Qiss,Tr_Free,VType,VchrDt) VALUES (?, ?, ?, ?, " & AdjQ & ", 0, 0,'STOCK ADJUSTMENT',?)", CurrConn)
                AddParam(CurrCmd, CompCode) : AddParam(CurrCmd, FinYear + "AJD001") : AddParam(CurrCmd, CStr(DateValue(FinStart))) : AddParam(CurrCmd, ICode) : AddParam(CurrCmd, CStr(DateValue(FinStart)))
                CurrCmd.ExecuteNonQuery()
            ElseIf AdjQ < 0 Then
                ' The sign is flipped so the issue quantity is written as a positive number.
                AdjQ = CState - CurrQ
                CurrCmd = New OleDbCommand("INSERT INTO Item_Trn (COMPANY_CODE,CNO,CDT,ITM_CODE,Tr_Qrec,Tr_Qiss,Tr_Free,VType,VchrDt) VALUES (?, ?, ?, ?, 0, " & AdjQ & ", 0,'STOCK ADJUSTMENT',?)", CurrConn)
                AddParam(CurrCmd, CompCode) : AddParam(CurrCmd, FinYear + "AJD001") : AddParam(CurrCmd, CStr(DateValue(FinStart))) : AddParam(CurrCmd, ICode) : AddParam(CurrCmd, CStr(DateValue(FinStart)))
                CurrCmd.ExecuteNonQuery()
            End If

        Loop
        CurrDr.Close()
        MsgBox("Work Completed.")
    End Sub
    ''' <summary>
    ''' Sweeps the bar in steps of 2 and wraps it to 0 once it reaches 100.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ProgressBar1.Value = ProgressBar1.Value + 2
        If ProgressBar1.Value < 100 Then
        Else
            ProgressBar1.Value = 0
        End If


    End Sub

    ''' <summary>
    ''' Recomputes each item's closing quantity from non-cancelled Item_Trn rows inside one
    ''' transaction. It writes the result to Itm_Cbal and to the company column named by CBal.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim CurrQ, TotQ, INQty, OutQty, IssFree, RecFree, CState, trcnv As Double
        Dim ICode, trtype As String
        Dim rowcount As Integer = 0
        CBal = "BAL" + CompCode

        ' Cnn is opened fresh on every run and closed on both the commit and the rollback path, so
        ' the handler can run again.
        Cnn.ConnectionString = CurrString : Cnn.Open()
        tTrans = Cnn.BeginTransaction(IsolationLevel.ReadCommitted)
        tCmd.Connection = Cnn : tCmd.Transaction = tTrans

        ' The item list is read through CurrConn, while the per-item reads and updates go through
        ' tCmd on Cnn.
        Dim CItem As New OleDb.OleDbDataAdapter("Select Itm_Code,Itm_Name FROM Item_Mas ORDER BY Itm_Name", CurrConn)
        Dim dsCitem As New DataSet
        Dim dGridCitem As OleDbCommandBuilder = New OleDbCommandBuilder(CItem)

        dsCitem.Clear()
        CItem.FillSchema(dsCitem, SchemaType.Source, "Item_Mas")
        CItem.Fill(dsCitem, "Item_Mas")

        bnd = New BindingSource
        bnd.DataMember = "Item_Mas"
        bnd.DataSource = dsCitem
        dgv2.DataSource = bnd
        rowcount = 0
        Try
            ' Unlike Button2_Click, this loop runs to RowCount - 1.
            For rowcount = 0 To dgv2.RowCount() - 1
                ICode = dgv2.Item(0, rowcount).Value
                tCmd.CommandText = "Select * FROM Item_Trn WHERE Itm_Code=? And (Tr_Canc<>'Y' OR Tr_Canc IS NULL) "
                tCmd.Parameters.Clear() : AddParam(tCmd, ICode)
                tCmd.CommandType = CommandType.Text : dr1 = tCmd.ExecuteReader

                CurrQ = 0 : TotQ = 0 : CState = 0
                Do While (dr1.Read = True) : Dim stok As String
                    stok = dr1("Tr_Ws").ToString
                    ' Rows flagged Tr_Ws = "Y" are skipped before any quantity is read.
                    If stok = "Y" Then Continue Do
                    trcnv = Val(dr1("Tr_Conv").ToString)
                    trtype = dr1("VType").ToString
                    INQty = Val(dr1("Tr_Qrec").ToString)
                    OutQty = Val(dr1("Tr_Qiss").ToString)
                    IssFree = Val(dr1("Tr_IssFree").ToString)
                    RecFree = Val(dr1("Tr_RecFree").ToString)
                    ' Opening stock is absent from this receipt list and is handled by its own
                    ' branch below. As in Button3_Click, the > 0 tests bind only to STOCK
                    ' ADJUSTMENT.
                    If trtype = "PURCHASE INVOICE" Or trtype = "ESTIMATE PURCHASE" Or trtype = "CREDIT NOTE" Or trtype = "PURCHASE CHALLAN" _
                       Or trtype = "PURCHASE STOCK TRANSFER" Or _
                     trtype = "CREDIT NOTE" Or trtype = "SALE STK TFR RTN" Or trtype = "ADD" Or trtype = "STOCK ADJUSTMENT" And INQty > 0 Then
                        CurrQ = CurrQ + INQty + RecFree
                    ElseIf trtype = "SALE INVOICE" Or _
                        trtype = "ESTIMATE" Or trtype = "RETAIL INVOICE" Or trtype = "DEBIT NOTE" _
                    Or trtype = "SALE CHALLAN" Or trtype = "SAMPLE ISSUED" Or trtype = "STOCK TRANSFER" Or _
                   trtype = "DEBIT NOTE" Or trtype = "PURCHASE STK TFR RTN" Or trtype = "BKGEXP" Or trtype = "LESS" _
                   Or trtype = "STOCK ADJUSTMENT" And OutQty > 0 Then
                        TotQ = TotQ + OutQty + IssFree
                    ElseIf trtype = "OPENING STOCK" Then
                        ' Only RecFree is divided by trcnv, by operator precedence. With INQty 10,
                        ' RecFree 4 and trcnv 2 this adds 12. A zero RecFree adds nothing; a zero or
                        ' empty trcnv counts as 1, so RecFree is added as it is.
                        CurrQ = Math.Round(CurrQ + INQty + If(RecFree = 0, 0.0, RecFree / If(trcnv = 0, 1, trcnv)), 2)
                    End If
                Loop : dr1.Close()

                ' For example, purchase 50 with RecFree 5, sale 20 with IssFree 2 and opening 10
                ' gives CurrQ 65, TotQ 22 and CState 43.
                CState = Math.Round(CurrQ - TotQ, 3)

                ' The same value goes to Itm_Cbal as a number and to the CBal column as quoted
                ' text.
                tCmd.CommandText = "UPDATE Item_Mas SET Itm_Cbal=" & CState & ", " + CBal + "='" & CState & "' WHERE Itm_Code=? "
                tCmd.Parameters.Clear() : AddParam(tCmd, ICode)
                tCmd.CommandType = CommandType.Text : tCmd.ExecuteNonQuery()

            Next
            ' The commit happens only after every item is updated; any exception rolls back all of
            ' this run's updates.
            tTrans.Commit() : Cnn.Close()
            MsgBox("Work Done.")
        Catch ex As Exception : tTrans.Rollback() : Cnn.Close() : MessageBox.Show(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Computes each item's quantity from Print_File and compares it with Itm_CBal in Item_Mas. It
    ''' then inserts a STOCK ADJUSTMENT row into Item_Trn for the difference, dated today.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CurrQ, TotQ, INQty, OutQty, IssFree, RecFree, CState, trcnv As Double
        Dim ICode, trtype, trws, trcanc As String
        ' Today's date is used for both CDT and VchrDt of any inserted row.
        Dim trdt As String = DateValue(Date.Now)
        Dim rowcount As Integer = 0
        Dim YItm, ItmAdj As Double
        Dim yrconv As Integer

        CBal = "BAL" + CompCode

        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand("SELECT * FROM Item_Mas ORDER BY ITM_Code", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While (CurrDr.Read = True)
            ICode = CurrDr("Itm_Code").ToString
            ' YItm is the stored closing balance; yrconv is copied into Tr_Conv of the adjustment
            ' row.
            YItm = Val(CurrDr("Itm_CBal").ToString)
            yrconv = Val(CurrDr("Itm_Conv").ToString)

            ' This query has no IS NULL branch, so Print_File rows whose Tr_Canc is NULL are not
            ' returned.
            CurrCmd = New OleDbCommand("Select * FROM Print_File WHERE Itm_Code=? And Tr_Canc<>'Y' ", CurrConn)
            AddParam(CurrCmd, ICode)
            dr1 = CurrCmd.ExecuteReader
            CurrQ = 0 : TotQ = 0 : CState = 0
            Do While (dr1.Read = True)
                trws = dr1("Tr_Ws").ToString
                trcanc = dr1("Tr_Canc").ToString
                ' Any flag other than "Y" counts here; an empty flag is treated as "N", as in
                ' Button3_Click.
                If trws <> "Y" And trcanc <> "Y" Then
                    trcnv = Val(dr1("Tr_Conv").ToString)
                    trtype = dr1("VType").ToString
                    INQty = Val(dr1("Tr_Qrec").ToString)
                    OutQty = Val(dr1("Tr_Qiss").ToString)
                    IssFree = Val(dr1("Tr_IssFree").ToString)
                    RecFree = Val(dr1("Tr_RecFree").ToString)
                    If trtype = "PURCHASE INVOICE" Or trtype = "ESTIMATE PURCHASE" Or trtype = "CREDIT NOTE" Or trtype = "PURCHASE CHALLAN" _
                       Or trtype = "PURCHASE STOCK TRANSFER" Or _
                     trtype = "CREDIT NOTE" Or trtype = "SALE STK TFR RTN" Or trtype = "ADD" Or trtype = "STOCK ADJUSTMENT" And INQty > 0 Then
                        CurrQ = CurrQ + INQty + RecFree
                    ElseIf trtype = "SALE INVOICE" Or _
                        trtype = "ESTIMATE" Or trtype = "RETAIL INVOICE" Or trtype = "DEBIT NOTE" _
                    Or trtype = "SALE CHALLAN" Or trtype = "SAMPLE ISSUED" Or trtype = "STOCK TRANSFER" Or _
                   trtype = "DEBIT NOTE" Or trtype = "PURCHASE STK TFR RTN" Or trtype = "BKGEXP" Or trtype = "LESS" _
                   Or trtype = "STOCK ADJUSTMENT" And OutQty > 0 Then
                        TotQ = TotQ + OutQty + IssFree
                    ElseIf trtype = "OPENING STOCK" Then
                        ' Same precedence as the opening-stock rule in Button4_Click: only RecFree
                        ' is divided by the conversion factor, a zero RecFree adds nothing, and a
                        ' zero or empty factor counts as 1.
                        CurrQ = Math.Round(CurrQ + INQty + If(RecFree = 0, 0.0, RecFree / If(trcnv = 0, 1, trcnv)), 2)
                    End If
                End If
            Loop
            dr1.Close()

            CState = Math.Round(CurrQ - TotQ, 3)

            ' With YItm 40 and CState 43, ItmAdj is -3, which becomes an issue of 3; with YItm 45
            ' it is 2, inserted as a receipt; 0 inserts nothing.
            ItmAdj = YItm - CState

            If ItmAdj > 0 Then
                CurrCmd = New OleDbCommand("INSERT INTO Item_Trn (COMPANY_CODE,CNO,CDT,ITM_CODE,Tr_Qrec,Tr_Qiss,Tr_IssFree,Tr_RecFree,VType,VchrDt,Tr_Conv) VALUES (?, ?, ?, ?, " & ItmAdj & ", 0, 0, 0,'STOCK ADJUSTMENT',?," & yrconv & ")", CurrConn)
                AddParam(CurrCmd, CompCode) : AddParam(CurrCmd, FinYear + "AJD001") : AddParam(CurrCmd, trdt) : AddParam(CurrCmd, ICode) : AddParam(CurrCmd, trdt)
                CurrCmd.ExecuteNonQuery()
            ElseIf ItmAdj < 0 Then
                ItmAdj = CState - YItm
                CurrCmd = New OleDbCommand("INSERT INTO Item_Trn (COMPANY_CODE,CNO,CDT,ITM_CODE,Tr_Qrec,Tr_Qiss,Tr_IssFree,Tr_RecFree,VType,VchrDt,Tr_Conv) VALUES (?, ?, ?, ?, 0, " & ItmAdj & ", 0, 0,'STOCK ADJUSTMENT',?," & yrconv & ")", CurrConn)
                AddParam(CurrCmd, CompCode) : AddParam(CurrCmd, FinYear + "AJD001") : AddParam(CurrCmd, trdt) : AddParam(CurrCmd, ICode) : AddParam(CurrCmd, trdt)
                CurrCmd.ExecuteNonQuery()
            End If
        Loop
        CurrDr.Close()
        MsgBox("Work Done. Total Reords Different Records : " + rowcount.ToString() + "")
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Close()
    End Sub

    ''' <summary>
    ''' Empties ConsItem and refills it with one row per item and voucher date, holding the day's
    ''' total out and in quantities and the price fields of the last row read.
    ''' </summary>
    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' The table is emptied first, so each run rebuilds the summary rather than adding to an
        ' old one.
        CurrCmd = New OleDbCommand("DELETE FROM ConsItem", CurrConn) : CurrCmd.ExecuteNonQuery()
        ' Rows arrive grouped by item and date, so repeated rows for one day update the row that
        ' the first one inserted.
        CurrCmd = New OleDbCommand("SELECT * FROM Item_Trn ORDER BY ITM_Code,VchrDt", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read
            Dim Vtype As String = CurrDr("Vtype").ToString
            Dim Vchrdt As String = CurrDr("Vchrdt").ToString
            Dim itm_code As String = CurrDr("Itm_Code").ToString
            Dim trnout As Double = Val(CurrDr("Tr_Qiss").ToString)
            Dim trnin As Double = Val(CurrDr("Tr_Qrec").ToString)
            Dim trnoutfree As Double = Val(CurrDr("Tr_IssFree").ToString)
            Dim trninfree As Double = Val(CurrDr("Tr_RecFree").ToString)
            Dim Trn_Cp As Double = Val(CurrDr("Tr_Cp").ToString)
            Dim Trn_Sp As Double = Val(CurrDr("Tr_Sp").ToString)
            Dim Trn_Mrp As Double = Val(CurrDr("Tr_Mrp").ToString)
            Dim Trn_TrdCp As Double = Val(CurrDr("Tr_Trdcp").ToString)
            ' A row with any outgoing quantity counts only as out, even if it also has incoming
            ' quantity. Free quantity is added to the main quantity on each side.
            If trnout + trnoutfree > 0 Then

                ' The existence check matches item and date only, while the update also filters on
                ' Company_Code.
                CurrCmd = New OleDbCommand("Select Itm_Code FROM ConsItem Where Itm_Code=? And Trn_Date=?", CurrConn)
                AddParam(CurrCmd, itm_code) : AddParam(CurrCmd, Vchrdt)
                dr1 = CurrCmd.ExecuteReader
                If dr1.HasRows = True Then
                    ' Adds to the day's running total and overwrites the four price fields. For
                    ' example, an issue of 3 plus 1 free inserts Trn_Out 4, and a later issue of 2
                    ' that day makes it 6.
                    CurrCmd = New OleDbCommand("Update ConsItem Set [Trn_Out]=[Trn_Out]+ '" & trnout + trnoutfree & "',Trn_Cp='" & Trn_Cp & "',Trn_Sp='" & Trn_Sp & "',Trn_Mrp='" & Trn_Mrp & "',Trn_TrdCp='" & Trn_TrdCp & "'  WHERE Itm_Code=? And Company_Code=? And Trn_Date=?", CurrConn)
                    AddParam(CurrCmd, itm_code) : AddParam(CurrCmd, CompCode) : AddParam(CurrCmd, Vchrdt)
                Else
                    CurrCmd = New OleDbCommand("INSERT INTO ConsItem (Company_Code,Trn_Date,Itm_Code,Trn_Out,Trn_In,Trn_Cp,Trn_Sp,Trn_Mrp,Trn_TrdCp) VALUES (?,?,?," & trnout + trnoutfree & "," & 0 & ",'" & Trn_Cp & "','" & Trn_Sp & "','" & Trn_Mrp & "','" & Trn_TrdCp & "')", CurrConn)
                    AddParam(CurrCmd, CompCode) : AddParam(CurrCmd, Vchrdt) : AddParam(CurrCmd, itm_code)
                End If
                CurrCmd.ExecuteNonQuery()
                dr1.Close()

            ElseIf trnin + trninfree > 0 Then

                ' Same lookup as the outgoing branch, for rows with only incoming quantity.
                CurrCmd = New OleDbCommand("Select Itm_Code FROM ConsItem Where Itm_Code=? And Trn_Date=?", CurrConn)
                AddParam(CurrCmd, itm_code) : AddParam(CurrCmd, Vchrdt)
                dr1 = CurrCmd.ExecuteReader
                If dr1.HasRows = True Then
                    CurrCmd = New OleDbCommand("Update ConsItem Set [Trn_In]=[Trn_In]+ '" & trnin + trninfree & "',Trn_Cp='" & Trn_Cp & "',Trn_Sp='" & Trn_Sp & "',Trn_Mrp='" & Trn_Mrp & "',Trn_TrdCp='" & Trn_TrdCp & "' WHERE Itm_Code=? And Company_Code=? And Trn_Date=?", CurrConn)
                    AddParam(CurrCmd, itm_code) : AddParam(CurrCmd, CompCode) : AddParam(CurrCmd, Vchrdt)
                Else
                    CurrCmd = New OleDbCommand("INSERT INTO ConsItem (Company_Code,Trn_Date,Itm_Code,Trn_In,Trn_Out,Trn_Cp,Trn_Sp,Trn_Mrp,Trn_TrdCp) VALUES (?,?,?," & trnin + trninfree & "," & 0 & ",'" & Trn_Cp & "','" & Trn_Sp & "','" & Trn_Mrp & "','" & Trn_TrdCp & "')", CurrConn)
                    AddParam(CurrCmd, CompCode) : AddParam(CurrCmd, Vchrdt) : AddParam(CurrCmd, itm_code)
                End If
                CurrCmd.ExecuteNonQuery()
                dr1.Close()

            End If
        Loop
        CurrDr.Close()
        ' The form closes itself when the rebuild finishes.
        Close()

    End Sub

    ''' <summary>
    ''' OleDb binds parameters by position, so callers must add values in the order of the ? marks;
    ''' the name "?" is not used for matching.
    ''' </summary>
    Private Sub AddParam(ByVal cmd As OleDbCommand, ByVal value As Object)
        ' A Nothing value is sent as an empty string.
        cmd.Parameters.AddWithValue("?", If(value, ""))
    End Sub

End Class
