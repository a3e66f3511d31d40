' Keeps jobs in the Mfgr_Jobs table through a keyed form. The job number typed or stepped to in
' txtRefNo is looked up by MoveFields, which fills the other fields. cmdSave writes them back as
' an update when that number exists, or as an insert otherwise. Loading and cmdAdd propose the
' highest stored number plus one, and Enter moves focus from number to date, process, metal,
' weight, remark and the save button. The connection, command, reader and transaction are shared
' variables declared outside this class, so handlers open the connection when it is closed and
' close the reader before the command is reused.
Imports System.Data.OleDb
Public Class trnCreateJob
    ''' <summary>
    ''' Set to 1 on load and on Add, 2 on Edit and 3 after a successful save.
    ''' </summary>
    Dim Flag As Integer
    Private Sub trnCreateJob_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Flag = 1
        Call ClearFields()
        Call GetRefNumber()
        txtRefNo.Focus()
    End Sub
    Private Sub ClearFields()
        txtRefNo.Clear()
        txtDate.Clear()
        txtProcess.Clear()
        txtWeight.Clear()
        txtRemark.Clear()
        cmbMetal.Text = ""
    End Sub
    ''' <summary>
    ''' Proposes the next number as Max(JobNo) plus one, so with jobs up to 57 the box shows 58. An
    ''' empty table gives a NULL maximum, read as 0, so the first job is 1. Errors only show a
    ''' message, and the number box stays as it was.
    ''' </summary>
    Private Sub GetRefNumber()
        Try
            Dim ID As Integer = 0
            'Open connection with Table
            If CurrConn.State = ConnectionState.Closed Then
                CurrConn.Open()
            End If
            strSQL = "Select Max(JobNo) as ID FROM Mfgr_Jobs "
            CurrCmd = New OleDbCommand(strSQL, CurrConn)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                CurrDr.Read()
                ID = CInt(IIf(IsDBNull(CurrDr.Item("ID")) = False, CurrDr.Item("ID"), 0))
            Else
                ID = 0
            End If
            ' The connection stays open here; only the reader is closed below.
            ID = ID + 1
            txtRefNo.Text = ID.ToString
            'Close connection 
            If CurrDr.IsClosed = False Then
                CurrDr.Close()
            End If
        Catch exp As Exception
            MessageBox.Show(exp.Message & " Error in GetRefNo.")
        End Try
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Flag = 1
        ' The save reads the picker, so a new job starts on today, not on the date of the one
        ' shown before.
        dtpDate.Value = Date.Now.Date
        ' ClearFields runs after the picker is set, so the date box ends up empty while the
        ' picker, which the save reads, holds today.
        Call ClearFields()
        Call GetRefNumber()
        txtRefNo.Focus()
    End Sub

    ''' <summary>
    ''' Enter in the number box loads that job, or blanks the fields if there is none, then moves on
    ''' to the date.
    ''' </summary>
    Private Sub txtRefNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRefNo.KeyPress
        If e.KeyChar = Chr(13) Then
            MoveFields()
            txtDate.Focus()
        End If
    End Sub
    Private Sub MoveFields()
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        ' Val reads only leading digits, so "12a" looks up job 12 and a blank box looks up job 0.
        strSQL = "Select * From Mfgr_Jobs WHERE Jobno=" & Val(txtRefNo.Text) & " "
        CurrCmd = New OleDbCommand(strSQL, CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        ' When no row matches, the other fields are emptied and the date picker set to today, as for
        ' a new job, so the job shown before is not saved again under this number.
        If CurrDr.HasRows = True Then
            CurrDr.Read()

            txtProcess.Text = CurrDr.Item("JobName").ToString
            cmbMetal.Text = CurrDr.Item("MetalUsed").ToString
            txtWeight.Text = CurrDr.Item("MetalWt").ToString
            txtRemark.Text = CurrDr.Item("Remark").ToString
            ' The text box shows day/month/year, while the picker holds the date value that the
            ' save uses.
            txtDate.Text = Format(CurrDr.Item("StartDate"), "dd/MM/yyyy")
            dtpDate.Value = CurrDr.Item("StartDate")
        Else
            dtpDate.Value = Date.Now.Date
            txtDate.Clear()
            txtProcess.Clear()
            txtWeight.Clear()
            txtRemark.Clear()
            cmbMetal.Text = ""
        End If
        CurrDr.Close()
        ' Each lookup closes the connection, and the next handler reopens it.
        CurrConn.Close()
    End Sub
    Private Sub txtDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ' ConvertDate gets the typed text, and the box is overwritten with ReturnDate.
            ' xValidDate then decides: a valid date moves the picker, while an invalid one keeps
            ' focus here and never reaches the process field.
            Call ConvertDate(txtDate.Text)
            txtDate.Text = ReturnDate
            If IsDate(xValidDate) = True Then
                dtpDate.Value = CDate(xValidDate)
            Else
                MsgBox("Eh? Error in date.")
                txtDate.Focus()
                Return
            End If

            txtProcess.Focus()
        End If
    End Sub

    Private Sub dtpDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDate.ValueChanged
        ' ValueChanged fires only on a real change, so setting the picker to the date it already
        ' holds leaves the text box as it was.
        txtDate.Text = Format(Me.dtpDate.Value, "dd/MM/yyyy")
    End Sub

    Private Sub txtProcess_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtProcess.KeyPress
        If Asc(e.KeyChar) = 13 Then
            cmbMetal.Focus()
        End If
    End Sub


    Private Sub cmbMetal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbMetal.KeyPress
        If Asc(e.KeyChar) = 13 Then
            txtWeight.Focus()
        End If
    End Sub

    Private Sub txtWeight_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWeight.KeyPress
        If Asc(e.KeyChar) = 13 Then
            txtRemark.Focus()
        End If
    End Sub

    Private Sub txtRemark_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemark.KeyPress
        If Asc(e.KeyChar) = 13 Then
            cmdSave.Focus()
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Month comes first in the SQL literal, so the fifth of March is written 03/05 and then
        ' the year.
        Dim xStartDate As String = Format(dtpDate.Value.Date, "MM/dd/yyyy")
        If CurrConn.State = ConnectionState.Open Then
            CurrConn.Close()
        End If
        ' The connection is reopened from CurrString so the transaction starts on a freshly opened
        ' connection.
        CurrConn.ConnectionString = CurrString
        CurrConn.Open()
        CurrTrans = CurrConn.BeginTransaction(IsolationLevel.ReadCommitted)
        ' CurrCmd carries over from earlier handlers, so its connection and transaction are
        ' reassigned here. An OleDb command on a connection with a pending local transaction must
        ' carry that transaction.
        CurrCmd.Connection = CurrConn
        CurrCmd.Transaction = CurrTrans
        Try
            ' HasRows on this select chooses between an Update of the existing job and an Insert
            ' under this number.
            CurrCmd.CommandText = "Select * FROM Mfgr_Jobs Where JobNo=" & Val(txtRefNo.Text) & " "
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows = True Then
                CurrCmd.CommandText = "Update Mfgr_Jobs Set JobName=?, StartDate='" & xStartDate & "', MetalUsed=?, MetalWt=" & Val(txtWeight.Text) & ", Remark=?, JobClosed='N' WHERE JobNo=" & Val(txtRefNo.Text) & " "
            Else
                CurrCmd.CommandText = "INSERT INTO Mfgr_Jobs (JobNo, JobName, StartDate, MetalUsed, MetalWt, Remark, JobClosed) VALUES (" & Val(txtRefNo.Text) & ", ?, '" & xStartDate & "', ?, " & Val(txtWeight.Text) & ", ?, 'N') "
            End If
            ' The reader must be closed before the same command runs again on this connection.
            If CurrDr.IsClosed = False Then
                CurrDr.Close()
            End If
            ' OleDb binds ? marks by position, not by name. The three values are added as JobName,
            ' MetalUsed, Remark, matching the order of the marks in both statements.
            CurrCmd.Parameters.Clear()
            CurrCmd.Parameters.AddWithValue("@JobName", txtProcess.Text)
            CurrCmd.Parameters.AddWithValue("@MetalUsed", cmbMetal.Text)
            CurrCmd.Parameters.AddWithValue("@Remark", txtRemark.Text)
            CurrCmd.CommandType = CommandType.Text
            CurrCmd.ExecuteNonQuery()
            CurrCmd.Parameters.Clear()
            Flag = 3
            CurrTrans.Commit()
            MsgBox("The PROCESS has been saved.")
            CurrConn.Close()
            ' After the commit, cmdAdd resets the form to a new number, one above the job just
            ' saved when it is the highest.
            cmdAdd_Click(sender, e)
        Catch ex As Exception
            ' Any failure undoes the whole save, so no partial insert or update remains.
            CurrTrans.Rollback()
            CurrConn.Close()
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Flag = 2
    End Sub

    Private Sub cmdTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTop.Click
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        BillLedger = False
        ' The first row in ascending order is the lowest job number. On an empty table the box
        ' keeps its text, and MoveFields looks that number up.
        CurrCmd = New OleDbCommand("SELECT JobNo FROM Mfgr_Jobs ORDER BY [JobNo]", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtRefNo.Text = CurrDr("JobNo").ToString
        End If
        CurrDr.Close()
        MoveFields()
    End Sub

    Private Sub cmdBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBottom.Click
        If CurrConn.State = ConnectionState.Closed Then
            CurrConn.Open()
        End If
        BillLedger = False
        ' Descending order makes the first row the highest job number.
        CurrCmd = New OleDbCommand("SELECT JobNo FROM Mfgr_Jobs ORDER BY [JobNo] DESC", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            txtRefNo.Text = CurrDr("JobNo").ToString
        End If
        CurrDr.Close()
        MoveFields()
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        ' This steps the number by exactly 1 and does not skip to the next existing job. With a
        ' gap, the number changes and the other fields are emptied.
        txtRefNo.Text = (Val(txtRefNo.Text) - 1).ToString
        MoveFields()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' Stepping past the last job empties the fields, as for a new number, so saving there
        ' inserts a new job.
        txtRefNo.Text = (Val(txtRefNo.Text) + 1).ToString
        MoveFields()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
End Class
