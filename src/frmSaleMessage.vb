''' <summary>
''' Edits the sale message texts and the current company's bank details, loading them when the form
''' opens and writing them back on Save. Load reads the first Sale_Message row and the Branch row
''' matching CompCode through the shared CurrConn, CurrCmd and CurrDr. Pressing Enter in each box
''' moves focus to the next, so entry runs straight through to Save. Save writes all eight boxes to
''' Sale_Message, then writes the four bank boxes to that Branch row, and closes the form.
''' </summary>
Public Class frmSaleMessage

    Private Sub frmSaleMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection is opened only when closed and is not closed here, so cmdSave_Click
        ' normally finds it still open.
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Only the first row of Sale_Message is read; if the table is empty the four message boxes
        ' stay blank.
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Sale_Message ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            ' ToString turns a DBNull column into an empty string, so null fields show as blank
            ' boxes.
            txtBoldMsg.Text = CurrDr.Item("BoldMessage").ToString
            txtMsg1.Text = CurrDr.Item("Message1").ToString
            txtMsg2.Text = CurrDr.Item("Message2").ToString
            txtJurisdiction.Text = CurrDr.Item("JURISDICTION").ToString
        End If
        ' The reader must be closed before the same connection can run the Branch query.
        CurrDr.Close()
        ' The Branch row whose Company_Code matches CompCode fills the bank boxes.
        CurrCmd = New OleDb.OleDbCommand("SELECT * FROM Branch Where Company_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@Company_Code", CompCode)
        CurrDr = CurrCmd.ExecuteReader
        ' If no Branch row matches, the bank boxes stay blank, and with several matches only the
        ' first is shown. The bank boxes are filled from Branch, not Sale_Message, even though
        ' Save writes them to both.
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtACName.Text = CurrDr.Item("AcHolderName").ToString
            txtBankName.Text = CurrDr.Item("BankName").ToString
            txtAcno.Text = CurrDr.Item("AcNumber").ToString
            txtIFSC.Text = CurrDr.Item("IFSC").ToString
        End If
        CurrDr.Close()
    End Sub
    Private Sub txtBoldMsg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBoldMsg.KeyPress
        ' Enter moves focus down the fields in entry order, from the bold message to the Save
        ' button.
        If e.KeyChar = Chr(13) Then txtMsg1.Focus()
    End Sub

    Private Sub txtMsg1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMsg1.KeyPress
        If e.KeyChar = Chr(13) Then txtMsg2.Focus()
    End Sub

    Private Sub txtMsg2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMsg2.KeyPress
        If e.KeyChar = Chr(13) Then txtJurisdiction.Focus()
    End Sub


    Private Sub txtJurisdiction_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtJurisdiction.KeyPress
        If e.KeyChar = Chr(13) Then txtACName.Focus()
    End Sub
    Private Sub txtACName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtACName.KeyPress
        If e.KeyChar = Chr(13) Then txtBankName.Focus()
    End Sub

    Private Sub txtBankName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBankName.KeyPress
        If e.KeyChar = Chr(13) Then txtAcno.Focus()
    End Sub

    Private Sub txtAcno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAcno.KeyPress
        If e.KeyChar = Chr(13) Then txtIFSC.Focus()
    End Sub

    Private Sub txtIFSC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIFSC.KeyPress
        ' From the last box Enter lands on Save, so a further Enter presses the button.
        If e.KeyChar = Chr(13) Then cmdSave.Focus()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' Closes without saving, so any edits in the boxes are discarded.
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' OleDb binds ? parameters by position, not name, so the AddWithValue calls below must
        ' stay in this column order.
        CurrCmd = New OleDb.OleDbCommand("UPDATE Sale_Message SET BoldMessage=?,Message1=?,Message2=?,Jurisdiction=?,AcHolderName=?,BankName=?,AcNumber=?,IFSC=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@BoldMessage", txtBoldMsg.Text)
        CurrCmd.Parameters.AddWithValue("@Message1", txtMsg1.Text)
        CurrCmd.Parameters.AddWithValue("@Message2", txtMsg2.Text)
        CurrCmd.Parameters.AddWithValue("@Jurisdiction", txtJurisdiction.Text)
        CurrCmd.Parameters.AddWithValue("@AcHolderName", txtACName.Text)
        CurrCmd.Parameters.AddWithValue("@BankName", txtBankName.Text)
        CurrCmd.Parameters.AddWithValue("@AcNumber", txtAcno.Text)
        CurrCmd.Parameters.AddWithValue("@IFSC", txtIFSC.Text)
        ' ExecuteNonQuery returns the count of changed rows. The UPDATE has no WHERE, so it
        ' changes every Sale_Message row, and 0 means the table is empty. For example, the first
        ' save on an empty table returns 0 and inserts one row; later saves return 1 and update
        ' it.
        If CurrCmd.ExecuteNonQuery() = 0 Then
            ' The same eight parameters are reused, and the INSERT column list follows the SET
            ' order, so their positions still line up.
            CurrCmd.CommandText = "INSERT INTO Sale_Message (BoldMessage,Message1,Message2,Jurisdiction,AcHolderName,BankName,AcNumber,IFSC) VALUES (?,?,?,?,?,?,?,?)"
            CurrCmd.ExecuteNonQuery()
        End If
        ' Bank details are written again here, but only to the Branch row whose Company_Code
        ' matches CompCode.
        CurrCmd = New OleDb.OleDbCommand("UPDATE Branch Set AcHolderName=?,BankName=?,AcNumber=?,IFSC=? Where Company_Code=?", CurrConn)
        CurrCmd.Parameters.AddWithValue("@AcHolderName", txtACName.Text)
        CurrCmd.Parameters.AddWithValue("@BankName", txtBankName.Text)
        CurrCmd.Parameters.AddWithValue("@AcNumber", txtAcno.Text)
        CurrCmd.Parameters.AddWithValue("@IFSC", txtIFSC.Text)
        ' Company_Code is added last because its ? comes after the four SET placeholders.
        CurrCmd.Parameters.AddWithValue("@Company_Code", CompCode)
        ' If no Branch row matches CompCode, this changes nothing and raises no error, so the bank
        ' details then live only in Sale_Message.
        CurrCmd.ExecuteNonQuery()
        ' This is reached only when both updates run without throwing.
        MsgBox("Message Saved.")
        Me.Close()
    End Sub

End Class
