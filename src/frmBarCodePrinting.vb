''' <summary>
''' A grid form for building and printing barcode labels: each row holds an item code, name, gross
''' weight, net weight, karat, a generated barcode and a copy count. Enter on column 1 with a blank
''' code opens an item lookup, and Enter on column 5 builds the barcode, inserts or updates it in
''' tblBarCode and moves to the next row. Printing empties Tempfile, writes one Tempfile row per
''' label copy, then opens a report viewer. cRow and cCol, set on every cell entry, tell the key
''' handlers and GenerateBC which row to act on.
''' </summary>
Public Class frmBarCodePrinting
    ''' <summary>
    ''' Set only by dgv_CellEnter, so they always describe the last cell entered, not necessarily
    ''' the cell being edited.
    ''' </summary>
    Dim cRow, cCol As Integer
    Dim mRow As Integer = 0
    Dim newpage As Boolean = True
    Dim img As Bitmap

    Private Sub frmBarCodePrinting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        ' The uncommitted new-row placeholder is skipped because DataGridView does not allow it to
        ' be removed.
        If dgv.CurrentRow IsNot Nothing AndAlso Not dgv.CurrentRow.IsNewRow Then
            dgv.Rows.Remove(dgv.CurrentRow)
        End If
    End Sub

    Private Sub dgv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgv.KeyPress
        ' Enter on column 5 is handled here and in dgv_KeyUp. Whichever runs first moves to column
        ' 0 of the next row, and dgv_CellEnter then sets cCol to 0, so the other handler's cCol =
        ' 5 test fails.
        If e.KeyChar = Chr(13) Then
            If cCol = 1 Then
                NotSelected = True
                ' The lookup opens only when the code is blank. Afterwards IName and ICode are
                ' copied into the row whatever they hold, with no check that an item was picked.
                If Trim(dgv.Item(0, cRow).Value) = "" Then
                    ProcedureName = "IHELP"
                    Using r As New masItem
                        r.ShowDialog()
                    End Using
                    dgv.Item(1, cRow).Value = IName
                    dgv.Item(0, cRow).Value = ICode
                End If
                ' ProcedureName is cleared after every Enter on column 1, so the lookup mode does
                ' not outlast this call.
                ProcedureName = ""
            End If
            If cCol = 5 Then
                GenerateBC()
                dgv.CurrentCell = dgv.Item(0, cRow + 1)
            End If
        End If
    End Sub

    Private Sub dgv_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp
        If e.KeyData = Keys.Enter And cCol = 5 Then
            GenerateBC()
            dgv.CurrentCell = dgv.Item(0, cRow + 1)
        End If
    End Sub

    Private Sub GenerateBC()

        Dim mBC As String
        ' Str gives non-negative numbers a leading space, so code 12, gross 5.5, net 5 and karat
        ' 22 join as " 12 5.5 5 22", which becomes "12-5.5-5-22". The dashes keep code 1 at 25.5 g
        ' from joining to the same barcode.
        mBC = Str(Val((dgv.Item(0, cRow).Value))) + Str(Val(dgv.Item(2, cRow).Value)) + Str(Val(dgv.Item(3, cRow).Value)) + Str(Val(dgv.Item(4, cRow).Value))
        mBC = Replace(Trim(mBC), " ", "-", 1, Compare:=vbBinaryCompare)
        dgv.Item(5, cRow).Value = mBC
        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        Dim mItem, mName, mSpec As String
        Dim mGWt, mNWT As Double
        mItem = dgv.Item(0, cRow).Value
        mName = dgv.Item(1, cRow).Value
        mSpec = dgv.Item(4, cRow).Value
        mGWt = Val(dgv.Item(2, cRow).Value)
        mNWT = Val(dgv.Item(3, cRow).Value)

        strSQL = "SELECT * FROM tblBarCode Where BarCode=? "
        CurrCmd = New OleDb.OleDbCommand(strSQL, CurrConn)
        CurrCmd.Parameters.AddWithValue("@BarCode", mBC)
        ' Any earlier reader on the shared CurrDr is closed before a new one is opened on the
        ' connection.
        If Not CurrDr.IsClosed Then CurrDr.Close()
        CurrDr = CurrCmd.ExecuteReader
        ' HasRows is read before the reader closes, and it chooses between UPDATE and INSERT.
        Dim mExists As Boolean = CurrDr.HasRows
        If mExists Then
            strSQL = "UPDATE tblBarCode SET Itm_Code=?,Itm_Name=?,Gr_Wt=?,Net_Wt=?,Spec=?,BarCode=? WHERE BarCode=? "
        Else
            strSQL = "INSERT INTO tblBarCode (Itm_Code,Itm_Name,Gr_Wt,Net_Wt,Spec,BarCode) VALUES (?,?,?,?,?,?) "
        End If
        CurrDr.Close()
        CurrCmd.Connection = CurrConn
        CurrCmd.CommandText = strSQL
        ' OleDb fills the ? placeholders by position and ignores the names, so the order of these
        ' calls must match the SQL. The extra @OldBarCode is added only for UPDATE, where it fills
        ' the WHERE placeholder.
        CurrCmd.Parameters.Clear()
        ' If(x, "") passes an empty string when the cell value is Nothing.
        CurrCmd.Parameters.AddWithValue("@Itm_Code", If(mItem, ""))
        CurrCmd.Parameters.AddWithValue("@Itm_Name", If(mName, ""))
        CurrCmd.Parameters.AddWithValue("@Gr_Wt", mGWt)
        CurrCmd.Parameters.AddWithValue("@Net_Wt", mNWT)
        CurrCmd.Parameters.AddWithValue("@Spec", If(mSpec, ""))
        CurrCmd.Parameters.AddWithValue("@BarCode", mBC)
        If mExists Then CurrCmd.Parameters.AddWithValue("@OldBarCode", mBC)
        CurrCmd.ExecuteNonQuery()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click

        If TCn.State = ConnectionState.Closed Then TCn.Open()

        TCmd = New OleDb.OleDbCommand("Delete from Tempfile", TCn)
        TCmd.ExecuteNonQuery()


        Dim I, J As Integer
        Dim mCode, mBarCode, mName, mGWt, mNWT, mKarat As String
        Dim mCount As Double
        ' Rows whose name is blank or Nothing fail the mName <> "" test and produce no labels.
        For I = 0 To dgv.RowCount - 1
            mBarCode = "*" + dgv.Item(5, I).Value + "*"
            mName = dgv.Item(1, I).Value
            mGWt = dgv.Item(2, I).Value
            mNWT = dgv.Item(3, I).Value
            mKarat = dgv.Item(4, I).Value
            ' A blank, zero or non-numeric count gives one label. A count of 2.5 lets J take the
            ' values 0, 1 and 2, so three rows are inserted.
            mCount = Val(dgv.Item(6, I).Value)
            If mCount = 0 Then
                mCount = 1
            End If
            J = 0
            While (J < mCount And mName <> "")
                TCmd = New OleDb.OleDbCommand("Insert into TempFile (TFld1, TFld2, TFld3, TFld4, TFld5) Values (?, ?, ?, ?, ?)", TCn)
                TCmd.Parameters.AddWithValue("@TFld1", If(mBarCode, ""))
                TCmd.Parameters.AddWithValue("@TFld2", If(mName, ""))
                TCmd.Parameters.AddWithValue("@TFld3", If(mGWt, ""))
                TCmd.Parameters.AddWithValue("@TFld4", If(mNWT, ""))
                TCmd.Parameters.AddWithValue("@TFld5", If(mKarat, ""))
                TCmd.ExecuteNonQuery()
                J = J + 1
            End While
        Next

        'Report
        ReportName = "BARCODE"
        Dim r As rptViewer2
        r = New rptViewer2
        ' The viewer opens as a child of this form's MDI parent.
        r.MdiParent = MdiParent
        r.Show()


    End Sub

    Private Sub dgv_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellEnter
        ' EnterKey is reset on every cell entry, as well as the row and column being recorded.
        EnterKey = False
        cRow = e.RowIndex
        cCol = e.ColumnIndex
    End Sub

End Class
