' Fills the grid with sample issue and receive vouchers from Print_File, ordered by voucher date
' and number, either for every party or, when LName is set, only for the party code in LCode.
Imports System.Data.OleDb
Public Class frmSampleLedger
    Private Sub frmSampleLedger_Load(sender As Object, e As EventArgs) Handles Me.Load
        dgv.Rows.Clear()
        ' Reuses the shared connection, opening it only when it is closed, and leaves it open
        ' afterwards.
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        If LName = "" Then
            CurrCmd = New OleDbCommand("SELECT * FROM Print_File WHERE (VType='SAMPLE ISSUE' Or VType='SAMPLE RECEIVE') ORDER BY Vchrdt, VchrNo", CurrConn)
        Else
            Dim cmd As New OleDbCommand("SELECT * FROM Print_File WHERE Pr_Code=? And (VType='SAMPLE ISSUE' Or VType='SAMPLE RECEIVE') ORDER BY Vchrdt, VchrNo", CurrConn)
            ' Appending an empty string passes a Nothing LCode as an empty string.
            cmd.Parameters.AddWithValue("?", LCode & "")
            CurrCmd = cmd
        End If
        CurrDr = CurrCmd.ExecuteReader
        ' j starts at 0 and indexes the row just added, which lines up because the grid was
        ' cleared first; columns 3 and 5 are not filled here.
        Dim j As Integer
        Do While CurrDr.Read = True
            dgv.Rows.Add()
            dgv.Item(0, j).Value = Format(CurrDr("Vchrdt"), "dd/MM/yyyy") : dgv.Item(1, j).Value = CurrDr("VchrNo").ToString : dgv.Item(2, j).Value = CurrDr("Tr_Wiss").ToString : dgv.Item(4, j).Value = CurrDr("Tr_Wrec").ToString
            dgv.Item(6, j).Value = CurrDr("Itm_Name").ToString : dgv.Item(7, j).Value = CurrDr("Tr_Metal").ToString : dgv.Item(8, j).Value = CurrDr("Cno").ToString : dgv.Item(9, j).Value = CurrDr("Pr_Name").ToString
            j += 1
        Loop
        CurrDr.Close()
    End Sub
End Class
