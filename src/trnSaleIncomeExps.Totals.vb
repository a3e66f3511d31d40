' Print, exit and the invoice total arithmetic for the form. Every change to discount, tax,
' round-off or taxable amount ends in CalFinaltotals, which adds taxable amount, IGST, SGST, CGST
' and others, then rounds to a whole number. Printing sets ReportName and strSQL before opening an
' rptViewer.
Imports CrystalDecisions.CrystalReports.Engine


Partial Public Class trnSaleIncomeExps
    Inherits System.Windows.Forms.Form

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ReportName = ProcName
        ' Doubling single quotes keeps a ledger value containing an apostrophe inside the SQL
        ' literal; rows with Tr_Canc 'Y' are left out.
        strSQL = "SELECT * FROM Print_File Where " & _
            "Cno='" & Replace(LedgerCno, "'", "''") & "' And  Tr_Canc<>'Y' ORDER BY SlNo"
        Dim r As rptViewer = New rptViewer
        If MainModule.ScreenResOK Then : r.MdiParent = MainForm : End If
        r.Show()
        ' When FormClose or DirectPrint is set, the viewer is closed right after being shown.
        If FormClose = True Or DirectPrint = True Then r.Close()
        If xBillLedger = True Then
            xBillLedger = False
            Me.Close()
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub cboTaxType_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboTaxType.KeyPress
        ' Chr(13) is the Enter key.
        If e.KeyChar = Chr(13) Then
            TaxValue()
            txtPOrdNo.Focus()
        End If
    End Sub

    Private Sub txtDisPer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CalculateTotals()
    End Sub

    Private Sub txtDisPer_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            CalculateTotals()
            txtDisAmt.Focus()
        End If
    End Sub

    Private Sub txtDisAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDisAmt.TextChanged
        ' Val reads non-numeric text as 0. Assigning txtTaxableAmt raises its TextChanged, so
        ' CalFinaltotals runs there too.
        txtTaxableAmt.Text = Val(txtGrossAmt.Text) - Val(txtDisAmt.Text)
        CalFinaltotals()
    End Sub

    Private Sub txtDisAmt_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDisAmt.KeyPress
        If e.KeyChar = Chr(13) Then
            CalFinaltotals()
        End If
    End Sub

    Private Sub txtRoundOff_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRoundOff.TextChanged
        CalFinaltotals()
    End Sub

    Private Sub txtIGST_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIGST.TextChanged
        CalFinaltotals()
    End Sub

    Private Sub txtCGST_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCGST.TextChanged
        CalFinaltotals()
    End Sub

    Private Sub txtSGST_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSGST.TextChanged
        CalFinaltotals()
    End Sub

    Private Sub txtTaxableAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTaxableAmt.TextChanged
        CalFinaltotals()
    End Sub

    Private Sub CalFinaltotals()
        ' Writing the Val result back turns the text into a plain number.
        txtTaxableAmt.Text = Val(txtTaxableAmt.Text)
        txtInvAmt.Text = Val(txtTaxableAmt.Text) + Val(txtIGST.Text) + Val(txtSGST.Text) + _
                Val(txtCGST.Text) + Val(txtOthers.Text)
        Dim InvTotal As Double = Val(txtInvAmt.Text)
        ' Round-off is the whole-number total minus the two-decimal total. For example, 1234.56
        ' gives 1235 − 1234.56 = 0.44. Math.Round rounds halves to even, so 1234.5 gives −0.5.
        ' Setting txtRoundOff re-enters this method, which settles once the texts stop changing.
        txtRoundOff.Text = Math.Round(Math.Round(Val(txtInvAmt.Text), 0) - Math.Round(Val(txtInvAmt.Text), 2), 2)
        ' InvTotal is the sum taken before rounding, so adding the round-off yields the
        ' whole-number invoice amount.
        txtInvAmt.Text = Math.Round(InvTotal + Val(txtRoundOff.Text), 2)
    End Sub

End Class
