' Handles the purchase-bill screen's command buttons, record navigation and running totals.
' Navigation looks up a Consolidate_Trn row by voucher type, financial year and a six-digit
' zero-padded reference, copies its control number, voucher number and party code into the form,
' then calls MoveFields; typing a reference and pressing Enter instead loads the fuller header
' from Cons_Party and refills the item grid. Deleting a bill removes its transaction rows by
' control number and subtracts each DeleteGrid line from the item master balances. Edits to
' discount, round-off, other charges and taxable amount rerun CalculateTotals or CalculatePTotals,
' and the TCS routines add or strip a percentage before rounding the invoice to a whole amount.
' All database work shares the form-level CurrConn, CurrCmd and CurrDr, so each reader is closed
' before the next command runs.
Partial Public Class trnPurchase
    Inherits System.Windows.Forms.Form

#Region " Delete Entries "
    ''' <summary>
    ''' Removes every row of the current bill from the three transaction tables, then walks
    ''' DeleteGrid to reverse that bill's effect on Item_Mas stock balances. The DELETEs run as
    ''' separate commands outside the Try, so rows already deleted stay deleted if a later step
    ''' throws.
    ''' </summary>
    Private Sub DeleteEntries()
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("DELETE FROM Item_Trn WHERE Cno=?", CurrConn)
        ' Appending "" turns a Nothing control number into an empty string, so the parameter is
        ' never null.
        CurrCmd.Parameters.AddWithValue("@Cno", xControlNo & "")
        CurrCmd.ExecuteNonQuery()
        CurrCmd = New OleDb.OleDbCommand("DELETE FROM Ledger_Trn WHERE Cno=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Cno", xControlNo & "")
        CurrCmd.ExecuteNonQuery()
        CurrCmd = New OleDb.OleDbCommand("DELETE FROM Consolidate_Trn WHERE Cno=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Cno", xControlNo & "")
        CurrCmd.ExecuteNonQuery()
        Try
            Dim xGemWt As Double, xGemBal As Double
            ' DeleteGrid columns are read by position: 0 item code, 1 pieces, 2 weight quantity, 3
            ' pure weight, 4 serial, 5 gem weight.
            For i = 0 To DeleteGrid.Rows.Count - 1
                xCode = ""
                ' Rows with a blank item code are skipped.
                If DeleteGrid.Item(0, i).Value = "" Then
                Else
                    xCode = DeleteGrid.Item(0, i).Value
                    xPcs = Val(DeleteGrid.Item(1, i).Value)
                    Qty = Val(DeleteGrid.Item(2, i).Value)
                    xPureWt = Val(DeleteGrid.Item(3, i).Value)
                    SlNo = Val(DeleteGrid.Item(4, i).Value)
                    xGemWt = Val(DeleteGrid.Item(5, i).Value)
                    ' Lines with zero quantity leave the item master untouched.
                    If Qty = 0 Then
                    Else
                        CurrCmd = New OleDb.OleDbCommand("Select * FROM Item_Mas Where Itm_Code=? ", CurrConn)
                        CurrCmd.Parameters.AddWithValue("@Itm_Code", xCode)
                        CurrDr = CurrCmd.ExecuteReader
                        If CurrDr.HasRows = True Then
                            CurrDr.Read()
                            ' Each balance is the stored value minus this line's amount, rounded
                            ' to two places; for example Itm_QBal 10 with 2 pieces becomes 8, and
                            ' Itm_WBal 50.5 with quantity 12.25 becomes 38.25. An item code with
                            ' no master row is skipped.
                            Dim xQtyBal As Double = Math.Round(Val(CurrDr.Item("Itm_QBal").ToString) - xPcs, 2)
                            Dim xWtBal As Double = Math.Round(Val(CurrDr.Item("Itm_WBal").ToString) - Qty, 2)
                            Dim xPureWtBal As Double = Math.Round(Val(CurrDr.Item("Itm_PureWt").ToString) - xPureWt, 2)
                            xGemBal = Math.Round(Val(CurrDr.Item("Itm_GemBal").ToString) - xGemWt, 2)
                            ' The reader must be closed before the UPDATE runs on the same
                            ' connection, which allows one open reader at a time.
                            If CurrDr.IsClosed = False Then CurrDr.Close()
                            CurrCmd = New OleDb.OleDbCommand("UPDATE Item_Mas SET Itm_QBal=?, Itm_WBal=?,Itm_PureWt=?,Itm_GemBal=? WHERE Itm_Code=?", CurrConn)
                            CurrCmd.Parameters.AddWithValue("@QBal", xQtyBal)
                            CurrCmd.Parameters.AddWithValue("@WBal", xWtBal)
                            CurrCmd.Parameters.AddWithValue("@PureWt", xPureWtBal)
                            CurrCmd.Parameters.AddWithValue("@GemBal", xGemBal)
                            CurrCmd.Parameters.AddWithValue("@Itm_Code", xCode)
                            CurrCmd.ExecuteNonQuery()
                        End If
                    End If
                End If
                ' Also closes the reader on paths that skipped the UPDATE, so the next row's
                ' lookup can run.
                If CurrDr.IsClosed = False Then CurrDr.Close()
            Next
        Catch ex As Exception
            ' Rethrows so cmdDelete_Click shows the message and keeps xControlNo.
            Throw
        End Try
    End Sub
#End Region
#Region " Edit code "
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Flag 2 puts the form into edit mode; Save is re-enabled because loading a bill by
        ' reference disables it.
        Flag = 2
        txtCsCode.Focus()
        cmdSave.Enabled = True
    End Sub
#End Region
#Region " Delete Code "
    ''' <summary>
    ''' Confirmation comes first, then a bill must be loaded (non-empty xControlNo) before anything
    ''' is deleted.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If MessageBox.Show("Are you sure. Want to delete the bill ?", "Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            If xControlNo & "" = "" Then Exit Sub
            Try
                DeleteEntries()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
            ' Clearing the control number makes a second Delete click exit early instead of
            ' reversing stock twice.
            xControlNo = ""
            MessageBox.Show("Records Delete!")
        End If
    End Sub
#End Region
#Region "Top"
    ''' <summary>
    ''' Jumps to the lowest reference for this voucher type and year, which the ORDER BY on the
    ''' six-digit zero-padded text returns first.
    ''' </summary>
    Private Sub cmdTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTop.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? ORDER BY Cn_PurRef", CurrConn)
        CurrCmd.Parameters.AddWithValue("@VType", cVType & "")
        CurrCmd.Parameters.AddWithValue("@Fin_Yr", FinYear & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtRefNo.Text = CurrDr.Item("Cn_PurRef").ToString
        End If
        CurrDr.Close()

        ' Second query fetches the header for that reference; if no bills exist, the reference box
        ' and fields keep their previous values.
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? And Cn_PurRef=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@VType", cVType & "")
        CurrCmd.Parameters.AddWithValue("@Fin_Yr", FinYear & "")
        CurrCmd.Parameters.AddWithValue("@Cn_PurRef", txtRefNo.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            xControlNo = CurrDr.Item("Cno").ToString
            txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
            txtCsCode.Text = CurrDr.Item("Pr_Code").ToString
        End If
        CurrDr.Close()
        ' MoveFields fills the remaining fields from the control number and header loaded above.
        MoveFields()
        txtVoucherNo.Focus()
    End Sub
#End Region
#Region "Previous"
    ''' <summary>
    ''' Steps back one reference number; unlike Top and Bottom, a missing reference clears the
    ''' control number, voucher number and party code.
    ''' </summary>
    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click

        txtRefNo.Text = (Val(txtRefNo.Text) - 1).ToString
        ' Re-pads to six digits so the text matches the stored reference, e.g. "000042" becomes 41
        ' and then "000041".
        txtRefNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtRefNo.Text), 6)
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? And Cn_PurRef=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@VType", cVType & "")
        CurrCmd.Parameters.AddWithValue("@Fin_Yr", FinYear & "")
        CurrCmd.Parameters.AddWithValue("@Cn_PurRef", txtRefNo.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            xControlNo = CurrDr.Item("Cno").ToString
            txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
            txtCsCode.Text = CurrDr.Item("Pr_Code").ToString
        Else
            xControlNo = ""
            txtVoucherNo.Text = ""
            txtCsCode.Text = ""
        End If
        CurrDr.Close()
        MoveFields()
    End Sub
#End Region
#Region "Next"
    ''' <summary>
    ''' Mirror of Previous, stepping forward by one, e.g. "000009" becomes "000010".
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        txtRefNo.Text = (Val(txtRefNo.Text) + 1).ToString
        txtRefNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtRefNo.Text), 6)
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? And Cn_PurRef=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@VType", cVType & "")
        CurrCmd.Parameters.AddWithValue("@Fin_Yr", FinYear & "")
        CurrCmd.Parameters.AddWithValue("@Cn_PurRef", txtRefNo.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            xControlNo = CurrDr.Item("Cno").ToString
            txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
            txtCsCode.Text = CurrDr.Item("Pr_Code").ToString
        Else
            xControlNo = ""
            txtVoucherNo.Text = ""
            txtCsCode.Text = ""
        End If
        CurrDr.Close()
        MoveFields()

    End Sub
#End Region
#Region "Bottom"
    ''' <summary>
    ''' Same as Top but sorted descending, so it lands on the highest reference.
    ''' </summary>
    Private Sub cmdBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBottom.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? ORDER BY Cn_PurRef Desc", CurrConn)
        CurrCmd.Parameters.AddWithValue("@VType", cVType & "")
        CurrCmd.Parameters.AddWithValue("@Fin_Yr", FinYear & "")
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtRefNo.Text = CurrDr.Item("Cn_PurRef").ToString
        End If
        CurrDr.Close()

        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Consolidate_Trn WHERE VType= ? And Fin_Yr=? And Cn_PurRef=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@VType", cVType & "")
        CurrCmd.Parameters.AddWithValue("@Fin_Yr", FinYear & "")
        CurrCmd.Parameters.AddWithValue("@Cn_PurRef", txtRefNo.Text)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows = True Then
            CurrDr.Read()
            xControlNo = CurrDr.Item("Cno").ToString
            txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
            txtCsCode.Text = CurrDr.Item("Pr_Code").ToString
        End If
        CurrDr.Close()
        MoveFields()
        txtVoucherNo.Focus()
    End Sub
#End Region
#Region " Exit Code "
    ''' <summary>
    ''' Resets the shared bill-ledger state before closing so other screens don't pick up this
    ''' form's bill.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        BillLedger = False
        LedgerBillNo = ""
        Me.Close()
    End Sub
#End Region
    Private Sub cmdRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRemove.Click

        ' The grid's empty new-entry row can't be removed, so that case is ignored.
        If ItemGrid.CurrentRow Is Nothing OrElse ItemGrid.CurrentRow.IsNewRow Then Exit Sub
        ItemGrid.Rows.Remove(ItemGrid.CurrentRow)
        CalculateTotals()
    End Sub
    Private Sub txtRemark_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemark.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            cmdSave.Focus()
        End If
    End Sub
    Private Sub txtIGST_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CalculateTotals()
    End Sub
    Private Sub txtSGST_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CalculateTotals()
    End Sub
    Private Sub txtCGST_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CalculateTotals()
    End Sub
    ''' <summary>
    ''' Enter loads a bill directly by reference from Cons_Party, which also carries the party's
    ''' name, address and amount fields.
    ''' </summary>
    Private Sub txtRefNo_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtRefNo.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Typing "42" becomes "000042" to match the stored format.
            txtRefNo.Text = Microsoft.VisualBasic.Right("000000" & Trim(txtRefNo.Text), 6)
            If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
            CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Cons_Party WHERE Cn_Purref=? And Vtype=? And Fin_Yr=?", CurrConn)
            CurrCmd.Parameters.AddWithValue("@Cn_Purref", txtRefNo.Text)
            CurrCmd.Parameters.AddWithValue("@Vtype", cVType & "")
            CurrCmd.Parameters.AddWithValue("@Fin_Yr", FinYear & "")
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                ' Switches to edit mode and disables Save until Edit is clicked.
                Flag = 2
                xControlNo = CurrDr.Item("Cno").ToString
                txtVoucherNo.Text = CurrDr.Item("VchrNo").ToString
                txtVoucherDate.Text = Microsoft.VisualBasic.Format(CurrDr.Item("Vchrdt"), "dd/MM/yyyy")
                ' The date picker is also set because CheckTCS reads dtpVoucherDate rather than
                ' the text box.
                dtpVoucherDate.Value = DateValue(CStr(CurrDr.Item("Vchrdt")))
                txtCsCode.Text = CurrDr.Item("Pr_Code").ToString
                txtCsName.Text = CurrDr.Item("Pr_Name").ToString
                txtCsAddress.Text = CurrDr.Item("Pr_Address").ToString
                txtCsCity.Text = CurrDr.Item("City_Name").ToString
                txtCsPin.Text = CurrDr.Item("City_Pin").ToString
                txtCsPhone.Text = CurrDr.Item("Pr_Phone").ToString
                TrnCode = CurrDr.Item("Cn_Form").ToString
                txtGross.Text = CurrDr.Item("Cn_Gross").ToString
                txtMakingCharge.Text = CurrDr.Item("Cn_Making").ToString
                txtOthers.Text = CurrDr.Item("Cn_Others").ToString
                txtRoundOff.Text = CurrDr.Item("Cn_Se").ToString
                txtInvAmt.Text = CurrDr.Item("Cn_Net").ToString
                txtPaidAmt.Text = CurrDr.Item("Cn_Amtpay").ToString
                txtRemark.Text = CurrDr.Item("Cn_Narr").ToString
                cmdSave.Enabled = False
            End If
            CurrDr.Close()
            ' Runs even when no bill matched, so the grid is refilled for whatever control number
            ' is current.
            FillGridItems()
        End If

    End Sub

    Private Sub txtDisPer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDisPer.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            txtDisAmt.Focus()
        End If
    End Sub
    Private Sub txtDisAmt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDisAmt.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            CalculateTotals()
            cmdSave.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Copies the discount percent into xAvItemdis before recalculating so CalculateTotals sees the
    ''' current percentage; a blank or zero entry gives 0.
    ''' </summary>
    Private Sub txtDisAmt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDisAmt.Leave
        If Val(txtDisPer.Text) = 0 Then
            xAvItemdis = 0
        Else
            xAvItemdis = Val(txtDisPer.Text)
        End If
        CalculateTotals()
    End Sub
    ''' <summary>
    ''' Sets the TCS fields from the party's history via GetTCSAmt, which supplies
    ''' TSCAmoutForDeduction and PartysPAN.
    ''' </summary>
    Private Sub CheckTCS()
        ' With Flag 1 the TCS fields start from zero; with other values they keep what was loaded.
        If Flag = 1 Then
            txtTCSOn.Text = "0"
            txtTCSPer.Text = "0"
            txtTCSAmt.Text = "0"
        End If
        FilterCode = "PURCHASE INVOICE"

        ' TCS is applied only for voucher dates after the fixed cut-off in the literal.
        If dtpVoucherDate.Value > #09/30/2020# Then
            Call GetTCSAmt(txtCsCode.Text, txtVoucherNo.Text, PartysPAN, dtpVoucherDate.Value)
            If TSCAmoutForDeduction > 0 Then
                txtTCSOn.Text = Val(txtInvAmt.Text)
                ' The rate depends on the length of PartysPAN: over eight characters gives 0.075,
                ' otherwise 0.1.
                If Len(PartysPAN) > 8 Then
                    txtTCSPer.Text = "0.075"
                Else
                    txtTCSPer.Text = "0.1"
                End If

                ' Percent of the base, e.g. 100000 at 0.1 gives 100000 * 0.1 / 100 = 100.
                txtTCSAmt.Text = Math.Round((Val(txtTCSOn.Text) * Val(txtTCSPer.Text)) / 100, 2)
                ' Adds onto the current invoice amount rather than recomputing it from its parts.
                txtInvAmt.Text = Val(txtInvAmt.Text) + Val(txtTCSAmt.Text)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Entering the field replaces any typed base with gInvoiceValue, the whole-number invoice
    ''' amount from the last total calculation.
    ''' </summary>
    Private Sub txtTCSOn_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTCSOn.GotFocus
        txtTCSOn.Text = gInvoiceValue
    End Sub
    Private Sub txtTCSOn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTCSOn.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            txtTCSPer.Focus()
        End If
    End Sub
    Private Sub txtTCSPer_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTCSPer.GotFocus
        ' A 15-character GST number presets the rate to 0.075; other lengths keep the current
        ' rate.
        If Len(txtGSTno.Text) = 15 Then
            txtTCSPer.Text = "0.075"
        End If

    End Sub
    Private Sub txtTCSPer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTCSPer.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            ' Same percentage formula as CheckTCS, computed from the base and rate currently in
            ' the boxes.
            txtTCSAmt.Text = Math.Round((Val(txtTCSOn.Text) * Val(txtTCSPer.Text)) / 100, 2)
            CalculateTotals()
            txtTCSAmt.Focus()
        End If
    End Sub
    Private Sub txtTCSAmt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTCSAmt.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            CalculateTotals()
            cmdSave.Focus()
        End If
    End Sub
    Private Sub txtTCSAmt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTCSAmt.Leave
        CalculateTotals()
    End Sub

    ''' <summary>
    ''' Recalculates only for positive percentages; clearing the box to zero waits for
    ''' txtDisPer_Leave.
    ''' </summary>
    Private Sub txtDisPer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDisPer.TextChanged
        If Val(txtDisPer.Text) > 0 Then
            CalculateTotals()
        End If

    End Sub

    Private Sub txtDisAmt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDisAmt.TextChanged
        CalculateTotals()
    End Sub

    Private Sub txtDisPer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDisPer.Leave

        CalculateTotals()
    End Sub


    ''' <summary>
    ''' CalculatePTotals sets txtRoundOff itself, which re-enters this handler once; the second pass
    ''' produces the same text, so no further event is raised.
    ''' </summary>
    Private Sub txtRoundOff_TextChanged(sender As Object, e As EventArgs) Handles txtRoundOff.TextChanged
        CalculatePTotals()
    End Sub


    Private Sub txtOthers_TextChanged(sender As Object, e As EventArgs) Handles txtOthers.TextChanged
        CalculatePTotals()
    End Sub

    Private Sub txtTaxableAmt_TextChanged(sender As Object, e As EventArgs) Handles txtTaxableAmt.TextChanged
        CalculatePTotals()
    End Sub
    ''' <summary>
    ''' Invoice = taxable + others + IGST + CGST + SGST + TCS, then rounded to a whole amount, with
    ''' the difference shown as round-off. E.g. 1000 + 10.40 + 0 + 90 + 90 = 1190.40 gives round-off
    ''' -0.40 and invoice 1190.
    ''' </summary>
    Private Sub CalculatePTotals()

        Dim xAmt As Double
        xAmt = Math.Round(Val(txtTaxableAmt.Text) + Val(txtOthers.Text) + Val(txtIGSTAmt.Text) + Val(txtCGSTAmt.Text) + Val(txtSGSTAmt.Text), 2)
        txtInvAmt.Text = xAmt + Val(txtTCSAmt.Text)
        xAmt = Val(txtInvAmt.Text)
        ' Math.Round rounds halves to even, so 1190.50 gives 1190 and a round-off of -0.50.
        txtRoundOff.Text = Math.Round(Math.Round(xAmt, 0) - Math.Round(xAmt, 2), 2)
        txtInvAmt.Text = Math.Round(xAmt + Val(txtRoundOff.Text), 2)
        ' Stored as a whole number for txtTCSOn_GotFocus to reuse.
        gInvoiceValue = Math.Round(Val(txtInvAmt.Text), 0)

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        AddTCS()
    End Sub
    ''' <summary>
    ''' Applies a fixed 0.01 percent on the pre-TCS total, e.g. 50000 gives 5, then rounds the
    ''' invoice the same way as CalculatePTotals.
    ''' </summary>
    Private Sub AddTCS()
        txtTCSPer.Text = "0.01"
        Dim xAmt As Double
        xAmt = Math.Round(Val(txtTaxableAmt.Text) + Val(txtOthers.Text) + Val(txtIGSTAmt.Text) + Val(txtCGSTAmt.Text) + Val(txtSGSTAmt.Text), 2)
        txtTCSOn.Text = xAmt
        txtTCSAmt.Text = Math.Round((Val(txtTCSOn.Text) * Val(txtTCSPer.Text)) / 100, 2)
        txtInvAmt.Text = xAmt + Val(txtTCSAmt.Text)

        xAmt = Val(txtInvAmt.Text)
        txtRoundOff.Text = Math.Round(Math.Round(xAmt, 0) - Math.Round(xAmt, 2), 2)
        txtInvAmt.Text = Math.Round(xAmt + Val(txtRoundOff.Text), 2)
        gInvoiceValue = Math.Round(Val(txtInvAmt.Text), 0)

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        RemoveTCS()
    End Sub
    ''' <summary>
    ''' Zeroes all TCS fields and rebuilds the invoice from the taxes and charges alone, rounding as
    ''' CalculatePTotals does.
    ''' </summary>
    Private Sub RemoveTCS()
        txtTCSPer.Text = "0.00"
        txtTCSOn.Text = "0.00"
        txtTCSAmt.Text = "0.00"

        Dim xAmt As Double
        xAmt = Math.Round(Val(txtTaxableAmt.Text) + Val(txtOthers.Text) + Val(txtIGSTAmt.Text) + Val(txtCGSTAmt.Text) + Val(txtSGSTAmt.Text), 2)

        txtRoundOff.Text = Math.Round(Math.Round(xAmt, 0) - Math.Round(xAmt, 2), 2)
        txtInvAmt.Text = Math.Round(xAmt + Val(txtRoundOff.Text), 2)
        gInvoiceValue = Math.Round(Val(txtInvAmt.Text), 0)

    End Sub

End Class
