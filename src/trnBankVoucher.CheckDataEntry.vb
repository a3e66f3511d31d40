' Validates a bank voucher entry before saving, marking it unsaveable by setting SaveFlag to "NO"
' whenever a check fails. It checks the form fields and the financial-year range, then looks up
' the bank's code and matches each bill row's party in the database. Finally it asks about a
' repeated cheque number and calls AmountAdjustment. SaveFlag is only ever set to "NO" here and
' never reset, so failures from every check add up. The bank lookup must come before the cheque
' check, because the cheque query uses txtBankCode.
Imports System.Data.OleDb
Partial Public Class trnBankVoucher
    Inherits System.Windows.Forms.Form

    Private Sub CheckDataEntry()
        Try

            If txtVoucherNo.Text = "" Then
                SaveFlag = "NO"
            End If
            If txtLCode.Text = "" Then
                SaveFlag = "NO"
            End If

            If txtAmount.Text = "" Then
                SaveFlag = "NO"
            Else
                If IsNumeric(txtAmount.Text) = True Then
                Else
                    MsgBox("Amount is Not in Correct Format")
                    SaveFlag = "NO"

                End If

            End If

            If txtChqNo.Text = "" Then
                SaveFlag = "NO"
            End If

            If txtVoucherDate.Text = "" Then
                SaveFlag = "NO"
            End If
            ' Both dates need at least 10 characters, so an entry with a two-digit year fails even
            ' when it is not blank.
            If txtVoucherDate.Text.Length < 10 Then
                SaveFlag = "NO"
            End If
            If txtChqDate.Text = "" Then
                SaveFlag = "NO"
            End If
            If txtChqDate.Text.Length < 10 Then
                SaveFlag = "NO"
            End If

            If txtPBank.Text = "" Then
                ' Validation also changes the data: a blank paying bank is stored as "-" rather
                ' than rejected.
                txtPBank.Text = "-"

            End If
            ' DateValue drops the time part, so a voucher dated exactly on FinStart or FinEnd is
            ' accepted.
            If DateValue(dtpVoucherDate.Value) < FinStart Or (DateValue(dtpVoucherDate.Value)) > FinEnd Then
                MsgBox("Crossing Financial Year Limitations. Please Check?")
                SaveFlag = "NO"
            End If

            ' Keeps only the last 100 characters, then removes apostrophes, so the stored text may
            ' end up shorter than 100.
            txtNarration.Text = Microsoft.VisualBasic.Right(txtNarration.Text, 100)
            txtNarration.Text = Replace(txtNarration.Text, "'", "")
            PartyValue()

            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If
            CurrCmd = New OleDbCommand("Select * FROM Party_Mas Where Pr_Name=? ", CurrConn)
            CurrCmd.Parameters.AddWithValue("?", cboBankName.Text)
            CurrDr = CurrCmd.ExecuteReader

            If CurrDr.HasRows Then
                CurrDr.Read()
                ' If no row matches, txtBankCode keeps whatever value it had before, and the
                ' cheque check below uses it.
                txtBankCode.Text = CurrDr.Item("Pr_Code").ToString
            Else
                MsgBox("Bank Name is Not Available")
                SaveFlag = "NO"
            End If

            CurrDr.Close()
            Dim rCount As Integer
            Dim BillParty As String

            ' Row 0 is never checked, and rows whose column 6 value is zero are skipped.
            For rCount = 1 To Grid.RowCount - 1
                If Val(Grid.Item(6, rCount).Value) = 0 Then
                Else
                    ' Cheques received are matched against sale invoices, and everything else
                    ' against purchase invoices, by bill number (column 1) and Cno (column 12).
                    If cVtype = "CHEQUE RECEIVED" Then
                        CurrCmd = New OleDbCommand("Select * from Consolidate_Trn Where Vchrno=? And Vtype='SALE INVOICE'  And Cno=?", CurrConn)
                    Else
                        CurrCmd = New OleDbCommand("Select * from Consolidate_Trn Where Vchrno=? And Vtype='PURCHASE INVOICE'  And Cno=? ", CurrConn)

                    End If
                    CurrCmd.Parameters.AddWithValue("?", Convert.ToString(Grid.Item(1, rCount).Value))
                    CurrCmd.Parameters.AddWithValue("?", Convert.ToString(Grid.Item(12, rCount).Value))
                    dr1 = CurrCmd.ExecuteReader
                    If dr1.HasRows Then
                        dr1.Read()
                        BillParty = dr1("Pr_Code")
                        ' A bill with no matching invoice passes silently; only a bill found under
                        ' a different party code is rejected.
                        If txtLCode.Text = BillParty Then
                        Else
                            MsgBox("BillNo " & Grid.Item(1, rCount).Value & " Not Matched for Party Bill")
                            SaveFlag = "NO"

                        End If
                    End If
                    dr1.Close()
                End If
            Next

            ' Runs only when Flag is 1 and the cheque number is longer than 3 characters, so "123"
            ' is never checked for duplicates.
            If Len(txtChqNo.Text) > 3 And Flag = 1 Then
                CurrCmd = New OleDbCommand("Select * FROM Cons_party Where Cn_ChqNo=? And Cn_Form=? And Pr_Code=? And Vtype=? And Fin_yr=? And Cn_Canc<>'Y' And Cn_CashRcv<>'B' ", CurrConn)
                CurrCmd.Parameters.AddWithValue("?", txtChqNo.Text)
                CurrCmd.Parameters.AddWithValue("?", txtBankCode.Text)
                CurrCmd.Parameters.AddWithValue("?", txtLCode.Text)
                CurrCmd.Parameters.AddWithValue("?", cVtype)
                CurrCmd.Parameters.AddWithValue("?", FinYear)
                CurrDr = CurrCmd.ExecuteReader

                If CurrDr.HasRows Then
                    CurrDr.Read()

                    ' No is the default button, so pressing Enter rejects the duplicate. Exiting
                    ' here skips AmountAdjustment and the length trimming below.
                    If MessageBox.Show("Duplicate Cheque No already feeded in Voucher No " & CurrDr.Item("Vchrno") & " ? Want to continue", "Question", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        SaveFlag = "NO"
                        txtChqNo.Focus()
                        CurrDr.Close()
                        Exit Sub
                    End If

                End If
                If CurrDr.IsClosed = False Then
                    CurrDr.Close()
                End If

            End If

            AmountAdjustment()
            If txtNarration.Text.Length > 200 Then
                txtNarration.Text = txtNarration.Text.Substring(0, 100)
            End If
            If txtPBank.Text.Length > 100 Then
                txtPBank.Text = txtPBank.Text.Substring(0, 100)
            End If


        Catch ex As Exception
            ' Any exception closes whichever reader is open so the shared connection can be
            ' reused, and blocks the save.
            If CurrDr IsNot Nothing AndAlso Not CurrDr.IsClosed Then CurrDr.Close()
            If dr1 IsNot Nothing AndAlso Not dr1.IsClosed Then dr1.Close()
            MsgBox(ex.Message)
            SaveFlag = "NO"
        End Try

    End Sub

End Class
