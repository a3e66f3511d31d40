' Works out the silver and cash balances of a purchase voucher on this form, and loads a saved
' voucher back into it. CalculateFinalBalances derives the total and adjustment boxes from the
' other text boxes, and Val treats non-numeric text as zero. It reruns when the cash deposit text
' changes, when labour is switched into silver, and at the end of a load. MoveFields reads the
' voucher header, its received and issued item rows and the party record over the shared
' connection, and fills each visible grid alongside its matching delete grid. The labour checkbox
' moves the making charge between a cash amount and an equivalent silver weight at the current
' rate.
Option Strict Off
Imports System.Data.OleDb


Partial Public Class trnKachhiPurchaseWS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters here: each step reads boxes written by the steps above it, so moving a line
    ''' can feed stale text into later formulas. The cash deposit is applied to labour first, and
    ''' only the remainder goes to silver.
    ''' </summary>
    Private Sub CalculateFinalBalances()
        Dim xNCF As Double

        ' Example: 10 to receive, 3 received and 1.5 old gives 8.5, rounded to four decimals as a
        ' weight.
        Me.txtTotalFineSilver.Text = System.Math.Round(Val(Me.txtFineSilverToRec.Text) - Val(txtFineSilverRecd.Text) + Val(Me.txtOldFineSilver.Text), 4)

        Me.txtTotalSilverToAdjust.Text = Val(Me.txtTotalFineSilver.Text) + Val(txtSilverWtforLabour.Text)
        Me.txtNetLabour.Text = Val(Me.txtMakingCharge.Text) + Val(txtOldLabour.Text)
        ' Uses the silver-to-adjust and net-labour values just refreshed above. For example,
        ' 2.5 × 60000 + 1200 gives 151200, rounded to whole units.
        xNCF = System.Math.Round((Val(Me.txtTotalSilverToAdjust.Text) * Val(Me.txtSilverRate.Text)) + Val(Me.txtNetLabour.Text), 0)

        ' The total amount shows net labour alone, not the silver value held in xNCF.
        Me.txtTotalAmt.Text = System.Math.Round(Val(txtNetLabour.Text), 0)
        Me.txtFinalTotal.Text = xNCF - Val(Me.txtCashDep.Text)

        ' Less labour takes the smaller of cash and net labour. Cash 5000 against labour 3000 puts
        ' 3000 here, and cash 2000 puts 2000.
        If Val(Me.txtCashDep.Text) <= Val(Me.txtNetLabour.Text) Then
            Me.txtLessLabour.Text = Me.txtCashDep.Text
        Else
            Me.txtLessLabour.Text = Me.txtNetLabour.Text
        End If

        ' Only cash above labour goes to silver, so 5000 − 3000 leaves 2000. When cash does not
        ' exceed labour, this box is set to 0.
        If Val(Me.txtCashDep.Text) > Val(Me.txtNetLabour.Text) Then
            Me.txtLessSilver.Text = Val(Me.txtCashDep.Text) - Val(Me.txtLessLabour.Text)
        Else
            Me.txtLessSilver.Text = "0"
        End If

        ' A zero or blank deposit clears both adjustment boxes and overrides the branches above.
        If Val(Me.txtCashDep.Text) = 0 Then
            Me.txtLessSilver.Text = "0"
            Me.txtLessLabour.Text = "0"
        End If


        ' Without a positive rate the silver part cannot be turned into weight, so it is cleared.
        If Val(txtSilverRate.Text) <= 0 Then
            Me.txtLessSilver.Text = "0"
        End If

        If Val(txtSilverRate.Text) > 0 Then
            ' Converts the cash left for silver into weight: 2000 / 60000 gives 0.0333.
            Me.txtClearSilver.Text = System.Math.Round(Val(txtLessSilver.Text) / Val(txtSilverRate.Text), 4)
        Else
            Me.txtClearSilver.Text = 0
        End If

        ' This choice replaces the value written to txtFinalTotal earlier. The total shows zero
        ' while the deposit's silver weight and amount both stay within what is owed. Otherwise it
        ' shows xNCF minus cash, so 160000 against 151200 gives -8800.
        If Val(Me.txtClearSilver.Text) <= Val(Me.txtTotalSilverToAdjust.Text) And Val(Me.txtCashDep.Text) <= xNCF Then
            Me.txtFinalTotal.Text = "0"
        Else
            Me.txtFinalTotal.Text = xNCF - Val(Me.txtCashDep.Text)
        End If

    End Sub


    Private Sub txtOldBal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CalculateFinalBalances()
    End Sub

    ''' <summary>
    ''' Each edit of the deposit reruns the whole balance calculation, including while MoveFields
    ''' fills this box.
    ''' </summary>
    Private Sub txtCashDep_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCashDep.TextChanged
        CalculateFinalBalances()
    End Sub

    Private Sub txtDiffAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CalculateFinalBalances()
    End Sub

    ''' <summary>
    ''' Uses the shared connection, cVType and FinYear, and either the voucher number in txtRefNo or
    ''' LedgerCno, as BillLedger selects. The connection is closed again at the end.
    ''' </summary>
    Private Sub MoveFields()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        If BillLedger = False Then
            strSQL = "Select * FROM Consolidate_Trn WHERE VType=? And FIN_YR=? And VchrNo=? "
        Else
            strSQL = "Select * FROM Consolidate_Trn WHERE Cno=? "
        End If
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        ' OleDb binds ? placeholders by position, not by name, so parameters must be added in the
        ' same order as they appear in the query.
        If BillLedger = False Then
            CurrCmd.Parameters.AddWithValue("@VType", cVType & "")
            CurrCmd.Parameters.AddWithValue("@FinYr", FinYear & "")
            CurrCmd.Parameters.AddWithValue("@VchrNo", Me.txtRefNo.Text & "")
        Else
            CurrCmd.Parameters.AddWithValue("@Cno", LedgerCno & "")
        End If
        CurrDr = CurrCmd.ExecuteReader
        ' Only the first matching header row is read. Flag and xControlno are set only here, so
        ' with no match they keep their earlier values and the item queries below use that
        ' xControlno.
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            Flag = 2
            xControlno = CurrDr!Cno.ToString
            txtRefNo.Text = CurrDr!VchrNo.ToString
            txtVoucherDate.Text = Format(CurrDr!Vchrdt, "dd/MM/yyyy")
            txtCsCode.Text = CurrDr!Pr_Code.ToString
            txtFineSilverToRec.Text = CurrDr!FineMetalR.ToString
            txtMakingCharge.Text = CurrDr!LabourChg.ToString
            txtFineSilverRecd.Text = CurrDr!FineMetalG.ToString
            txtTotalFineSilver.Text = CurrDr!NetFineMetal.ToString
            txtSilverRate.Text = CurrDr!Bhav.ToString
            txtNetLabour.Text = CurrDr!NetLabour.ToString
            txtOldFineSilver.Text = CurrDr!OldSilver.ToString
            txtOldLabour.Text = CurrDr!OldLabour.ToString
            txtTotalAmt.Text = CurrDr!NetTotal.ToString
            ' Setting this box raises its TextChanged handler, so balances are computed mid-load
            ' from partly filled fields. The stored values written after this line replace those
            ' results.
            txtCashDep.Text = CurrDr!CashDeposit.ToString
            txtFinalTotal.Text = CurrDr!CN_NET.ToString
            txtLessLabour.Text = CurrDr!LabourAdjusted.ToString
            txtLessSilver.Text = CurrDr!MetalLessAmt.ToString
            txtRemark.Text = CurrDr!Cn_Narr.ToString
            txtSilverWtforLabour.Text = CurrDr!AdjSilverWtforLab.ToString
            txtLabourAmt.Text = CurrDr!AdjLabourAmount.ToString
            txtTotalSilverToAdjust.Text = CurrDr!AdjNetFineSilverforBhav.ToString
            txtOldInvNo.Text = CurrDr!AdjInvNo.ToString
        End If
        CurrDr.Close()
        ' RowNo is the index of the row just added. This works because each pair of grids is
        ' cleared first and then grows in step.
        Dim RowNo As Integer = 0
        dgvPurchase.Rows.Clear()
        Me.DeleteGrid.Rows.Clear()
        ' Rows with a received quantity go to the purchase grid. Rows with an issued quantity are
        ' loaded further down into the received grid.
        strSQL = "Select * FROM Item_Trn WHERE Cno=? And Tr_Qrec>0 Order By Slno "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrCmd.Parameters.AddWithValue("@Cno", xControlno & "")
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read = True
            dgvPurchase.Rows.Add()
            dgvPurchase.Item(0, RowNo).Value = CurrDr!Itm_name2
            dgvPurchase.Item(1, RowNo).Value = CurrDr!TR_QREC
            dgvPurchase.Item(2, RowNo).Value = CurrDr!Tr_PCS
            dgvPurchase.Item(3, RowNo).Value = CurrDr!PkgWt
            dgvPurchase.Item(5, RowNo).Value = CurrDr!Tr_Purity
            dgvPurchase.Item(6, RowNo).Value = CurrDr!Tr_Wstg
            dgvPurchase.Item(9, RowNo).Value = CurrDr!Making_Charges
            dgvPurchase.Item(10, RowNo).Value = CurrDr!MakingPer
            dgvPurchase.Item(11, RowNo).Value = CurrDr!Itm_Code

            ' The delete grid mirrors each purchase row and also carries the stored SlNo in column
            ' 4, which the purchase grid does not get.
            Me.DeleteGrid.Rows.Add()
            Me.DeleteGrid.Item(0, RowNo).Value = CurrDr!Itm_name2
            Me.DeleteGrid.Item(1, RowNo).Value = CurrDr!TR_QREC
            Me.DeleteGrid.Item(2, RowNo).Value = CurrDr!Tr_PCS
            Me.DeleteGrid.Item(3, RowNo).Value = CurrDr!PkgWt
            Me.DeleteGrid.Item(5, RowNo).Value = CurrDr!Tr_Purity
            Me.DeleteGrid.Item(6, RowNo).Value = CurrDr!Tr_Wstg
            Me.DeleteGrid.Item(9, RowNo).Value = CurrDr!Making_Charges
            Me.DeleteGrid.Item(10, RowNo).Value = CurrDr!MakingPer
            Me.DeleteGrid.Item(11, RowNo).Value = CurrDr!Itm_Code
            Me.DeleteGrid.Item(4, RowNo).Value = CurrDr!SlNo
            RowNo = RowNo + 1
        Loop
        If CurrDr.IsClosed = False Then CurrDr.Close()

        ' Party details are looked up by the code just loaded into txtCsCode. An unknown code
        ' leaves the party boxes as they were.
        CurrCmd = New OleDbCommand("Select * FROM Party_Mas WHERE Pr_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@PrCode", txtCsCode.Text & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            txtCsName.Text = CurrDr!Pr_Name
            txtCsAddress.Text = CurrDr!Pr_Address.ToString
            txtCsCity.Text = CurrDr!City_Name.ToString
            txtCsPin.Text = CurrDr!City_Pin.ToString
            txtCsPhone.Text = CurrDr!Pr_Phone.ToString
        End If
        CurrDr.Close()

        RowNo = 0
        dgvRecd.Rows.Clear()
        DeleGridSmall.Rows.Clear()
        strSQL = "Select * FROM Item_Trn WHERE Cno=? And Tr_Qiss>0 Order By Slno "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrCmd.Parameters.AddWithValue("@Cno", xControlno & "")
        CurrDr = CurrCmd.ExecuteReader
        Do While CurrDr.Read = True
            dgvRecd.Rows.Add()
            dgvRecd.Item(0, RowNo).Value = CurrDr!Itm_Name2
            dgvRecd.Item(1, RowNo).Value = CurrDr!Tr_Pcs
            dgvRecd.Item(2, RowNo).Value = CurrDr!TR_QISS
            dgvRecd.Item(3, RowNo).Value = CurrDr!Tr_Purity
            dgvRecd.Item(4, RowNo).Value = CurrDr!Badla
            dgvRecd.Item(6, RowNo).Value = CurrDr!Itm_Code
            dgvRecd.Item(7, RowNo).Value = CurrDr!BatchId

            DeleGridSmall.Rows.Add()
            DeleGridSmall.Item(0, RowNo).Value = CurrDr!Itm_Name2
            DeleGridSmall.Item(1, RowNo).Value = CurrDr!Tr_Pcs
            DeleGridSmall.Item(2, RowNo).Value = CurrDr!TR_QISS
            DeleGridSmall.Item(3, RowNo).Value = CurrDr!Tr_Purity
            DeleGridSmall.Item(4, RowNo).Value = CurrDr!Badla
            DeleGridSmall.Item(6, RowNo).Value = CurrDr!Itm_Code
            DeleGridSmall.Item(7, RowNo).Value = CurrDr!BatchId
            ' In this grid SlNo goes to column 10, not column 4 as in DeleteGrid.
            DeleGridSmall.Item(10, RowNo).Value = CurrDr!SlNo
            RowNo = RowNo + 1
        Loop
        If CurrDr.IsClosed = False Then CurrDr.Close()
        ' Balances are recomputed once all fields and grids are filled, so the figures shown
        ' follow the current formulas rather than only the stored ones.
        CalculateTotals()
        CalculateFinalBalances()
        CurrConn.Close()
        txtRefNo.Focus()
    End Sub
    ''' <summary>
    ''' Moves the making charge between cash labour and an equivalent silver weight at the current
    ''' rate.
    ''' </summary>
    Private Sub chkAdjustLabour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAdjustLabour.Click
        Dim xAdjMf As Double
        ' A blank or zero rate would make the conversion below divide by zero, so the click is
        ' undone and focus goes to the rate box.
        If Val(Me.txtSilverRate.Text) = 0 Then
            MsgBox("Please enter the silver rate.")
            Me.chkAdjustLabour.Checked = False
            Me.txtSilverRate.Focus()
            Exit Sub
        End If
        ' Example: a making charge of 1200 at rate 60000 gives 0.02 of silver.
        xAdjMf = System.Math.Round(Val(Me.txtMakingCharge.Text) / Val(Me.txtSilverRate.Text), 4)
        ' Unchecking restores the making charge from txtLabourAmt and clears the silver-weight
        ' pair.
        If Not Me.chkAdjustLabour.Checked = True Then
            ' txtTotalSilverToAdjust is set before recalculating, and CalculateFinalBalances
            ' then refreshes it.
            Me.txtTotalSilverToAdjust.Text = Me.txtTotalFineSilver.Text
            Me.txtMakingCharge.Text = System.Math.Round(Val(Me.txtSilverWtforLabour.Text) * Val(Me.txtSilverRate.Text), 2)
            Me.txtMakingCharge.Text = Me.txtLabourAmt.Text
            Me.txtSilverWtforLabour.Text = "0"
            Me.txtLabourAmt.Text = "0"
            CalculateFinalBalances()

        ElseIf Me.chkAdjustLabour.Checked = True Then
            ' Checking adds the converted weight to the silver to adjust and parks the cash figure
            ' in txtLabourAmt so that unchecking can restore it. With 1200 at 60000, net labour
            ' falls by 1200 and the silver value rises by 0.02 × 60000 = 1200, so xNCF stays about
            ' the same.
            Me.txtTotalSilverToAdjust.Text = System.Math.Round(Val(Me.txtTotalFineSilver.Text) + xAdjMf, 4)
            Me.txtLabourAmt.Text = Me.txtMakingCharge.Text
            Me.txtSilverWtforLabour.Text = xAdjMf
            Me.txtMakingCharge.Text = "0"
            CalculateFinalBalances()

        End If
    End Sub

    ''' <summary>
    ''' Reports the grid stage the bad value came from. Only constraint failures are marked on the
    ''' row and cell and have their exception suppressed.
    ''' </summary>
    Private Sub dgvPurchase_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgvPurchase.DataError
        If e.Context = DataGridViewDataErrorContexts.Commit Then
            MessageBox.Show("Commit error")
        End If
        If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then
            MessageBox.Show("Cell change")
        End If
        If e.Context = DataGridViewDataErrorContexts.Parsing Then
            MessageBox.Show("parsing error")
        End If
        If e.Context = DataGridViewDataErrorContexts.LeaveControl Then
            MessageBox.Show("leave control error")
        End If

        If (TypeOf e.Exception Is ConstraintException) Then
            Dim view As DataGridView = CType(sender, DataGridView)
            view.Rows(e.RowIndex).ErrorText = "an error"
            view.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = "an error"

            e.ThrowException = False
        End If
    End Sub
End Class
