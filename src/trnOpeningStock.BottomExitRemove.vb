' Handles three buttons on the opening-stock form. Bottom jumps to the highest voucher number for
' the current voucher type and financial year, then reloads the form through MoveFields. Exit
' closes the form, and Remove deletes the selected grid row before recounting totals.
Imports System.Data.OleDb

Partial Public Class trnOpeningStock
    Inherits System.Windows.Forms.Form

    Private Sub cmdBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBottom.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        CurrCmd = New OleDbCommand( _
            "SELECT * FROM Consolidate_Trn WHERE VType= ? And Fin_Yr= ? ORDER BY [VchrNo]Desc", CurrConn)
        ' OleDb binds "?" placeholders by position, so parameters must be added in placeholder
        ' order. Null values become empty strings.
        CurrCmd.Parameters.AddWithValue("@VType", If(cVType, ""))
        CurrCmd.Parameters.AddWithValue("@FinYr", If(FinYear, ""))

        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtVoucherNo.Text = CurrDr("VchrNo").ToString
        End If
        CurrDr.Close()
        MoveFields()
        txtVoucherNo.Focus()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        ' The grid's blank new-entry row cannot be removed, so it is skipped.
        If ItemGrid.CurrentRow IsNot Nothing AndAlso Not ItemGrid.CurrentRow.IsNewRow Then
            ItemGrid.Rows.Remove(ItemGrid.CurrentRow)
        End If
        CalculateTotals()
    End Sub

End Class
