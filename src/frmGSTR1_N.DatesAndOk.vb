' Takes a from/to date range for a GSTR export, keeps each date text box in step with its date
' picker, and starts the export when Ok is pressed. Pressing Enter in a box passes its text to
' ConvertDate and then reads back ReturnDate and xValidDate. Changing a picker rewrites its box as
' dd/MM/yyyy. cmdOk_Click sets the shared fields FDate, TDate, FromDateString, ToDateString,
' dFromDate and dToDate before it calls any export routine. The Excel mode copies a workbook
' template and fills one section for each ticked box, and the CSV mode calls a matching set of
' routines.
Imports System.Data.OleDb
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core
Imports System.IO

Partial Public Class frmGSTR1_N
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the Enter key (character 13) is handled. Any other key is typed into the box as usual.
    ''' </summary>
    Private Sub txtFromDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtFromDate.Text)
            txtFromDate.Text = ReturnDate
            If IsDate(xValidDate) = True Then
                dtpFromDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtFromDate.Focus()
                Exit Sub
            End If
            ' The picker already holds the new date at this point, so a date outside FinStart to
            ' FinEnd stays in it. The check only shows a warning and stops focus from moving on to
            ' the To box.
            If dtpFromDate.Value < FinStart Or dtpFromDate.Value > FinEnd Then
                MsgBox("Crossing Financial Year Limitations. Please Check?")
                Exit Sub
            End If
            txtToDate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the From box, but on success it moves focus to the Ok button.
    ''' </summary>
    Private Sub txtToDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToDate.KeyPress
        If e.KeyChar = Chr(13) Then
            ConvertDate(txtToDate.Text)
            txtToDate.Text = ReturnDate
            If IsDate(xValidDate) = True Then
                dtpToDate.Value = xValidDate
            Else
                MsgBox("Eh? Error in date.")
                txtToDate.Focus()
                Exit Sub
            End If
            If dtpToDate.Value < FinStart Or dtpToDate.Value > FinEnd Then
                MsgBox("Crossing Financial Year Limitations. Please Check?")
                Exit Sub
            End If
            cmdOk.Focus()
        End If
    End Sub

    Private Sub dtpFromDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFromDate.ValueChanged
        ' Writing the date as dd/MM/yyyy keeps any picked date at exactly ten characters, so it
        ' passes the length checks in cmdOk_Click.
        txtFromDate.Text = Format(dtpFromDate.Value, "dd/MM/yyyy")
        txtFromDate.Focus()
    End Sub

    Private Sub dtpToDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpToDate.ValueChanged
        txtToDate.Text = Format(dtpToDate.Value, "dd/MM/yyyy")
        txtToDate.Focus()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' While WorkInProgress is True, clicks are ignored.
        If WorkInProgress = True Then Exit Sub
        strSQL = ""

        ' This checks only the length, which matches the ten characters of dd/MM/yyyy. The digits
        ' themselves are checked later, before DateValue parses them.
        If txtFromDate.Text.Length <> 10 Then
            MsgBox("Please Enter the Correct Date.")
            txtFromDate.Focus()
            Exit Sub
        End If

        If txtToDate.Text.Length <> 10 Then
            MsgBox("Please Enter the Correct Date.")
            txtToDate.Focus()
            Exit Sub
        End If

        ' The text is split by position, so for "05/04/2024" d1 is "05", d2 is "04" and d3 is
        ' "2024". Any separator character is accepted, because only positions 3 and 6 are skipped.
        d1 = Mid(txtFromDate.Text, 1, 2)
        d2 = Mid(txtFromDate.Text, 4, 2)
        d3 = Mid(txtFromDate.Text, 7, 4)
        NewDt = d1 + "/" + d2 + "/" + d3
        ' When SysDateFormate is "A", day and month are swapped, so "05/04/2024" becomes
        ' "04/05/2024" before IsDate and DateValue read it.
        If SysDateFormate = "A" Then
            NewDt = d2 + "/" + d1 + "/" + d3
        End If
        If Not IsDate(NewDt) Then
            MsgBox("Please Enter the Correct Date.")
            txtFromDate.Focus()
            Exit Sub
        End If
        dtpFromDate.Value = DateValue(NewDt)

        ' FDate is always in ddMMyyyy order whatever SysDateFormate is, for example "05042024". It
        ' becomes part of the Excel file name.
        FDate = d1 + d2 + d3

        ' Code for To Date
        d1 = Mid(txtToDate.Text, 1, 2)
        d2 = Mid(txtToDate.Text, 4, 2)
        d3 = Mid(txtToDate.Text, 7, 4)
        NewDt = d1 + "/" + d2 + "/" + d3
        If SysDateFormate = "A" Then
            NewDt = d2 + "/" + d1 + "/" + d3
        End If
        If Not IsDate(NewDt) Then
            MsgBox("Please Enter the Correct Date.")
            txtToDate.Focus()
            Exit Sub
        End If
        dtpToDate.Value = DateValue(NewDt)

        TDate = d1 + d2 + d3

        ' For SQL types the range becomes a quoted MM/dd/yyyy literal, for example '04/05/2024'
        ' for 5 April. For other types the date's string form is wrapped in DateValue('...').
        If DatabaseType = "SQL" Or DatabaseType = "SQLEXPRESS" Then
            FromDate = Format(dtpFromDate.Value.Date, "MM/dd/yyyy")
            ToDate = Format(dtpToDate.Value.Date, "MM/dd/yyyy")
            FromDateString = "'" + FromDate + "'"
            ToDateString = "'" + ToDate + "'"
        Else
            FromDate = DateValue(dtpFromDate.Value)
            ToDate = DateValue(dtpToDate.Value)
            FromDateString = "DateValue('" + FromDate + "')"
            ToDateString = "DateValue('" + ToDate + "')"
        End If
        dFromDate = dtpFromDate.Value
        dToDate = dtpToDate.Value

        dFromDate = dtpFromDate.Value
        dToDate = dtpToDate.Value


        If CurrConn.State = ConnectionState.Closed Then CurrConn.Open()
        ' Before any export runs, party GST numbers that are NULL are replaced with an empty
        ' string.
        CurrCmd = New OleDbCommand("UPDATE PARTY_MAS SET PR_GSTNO='' WHERE PR_GSTNO IS NULL  ", CurrConn)
        CurrCmd.ExecuteNonQuery()
        ' Both modes write into ExportedFile beside the program; a fresh installation has none yet.
        If My.Computer.FileSystem.DirectoryExists(ApplPath & "ExportedFile") = False Then My.Computer.FileSystem.CreateDirectory(ApplPath & "ExportedFile")

        ' If rName is anything other than these two values, nothing runs after the setup above.
        If rName = "GSTR 1" Then
            If rbtExcel.Checked = True Then
                CalGSTR1_Excel()
            Else
                CalGSTR1_CSV()
            End If
        ElseIf rName = "GSTR 2" Then
            CalGSTR2()
        End If
    End Sub

    Private Sub CalGSTR1_Excel()
        ' The output is a copy of the template, named for example CompName_GSTR
        ' 1_05042024_30042024.xlsx inside ExportedFile.
        CopyFileName = ApplPath + "GovtForms\GSTR1_V1.8.xlsx"
        strFileName = ApplPath + "ExportedFile\" + CompName + "_" + rName + "_" + FDate + "_" + TDate + ".xlsx"

        KillExcelProcess()

        lblWait.Visible = True
        txtSubForm.Visible = True
        ProgressBar1.Visible = True

        Try
            ' Any earlier file of the same name is removed, so each run starts again from the
            ' template.
            If System.IO.File.Exists(strFileName) Then System.IO.File.Delete(strFileName)
        Catch ex As Exception

        End Try
        FileCopy(CopyFileName, strFileName)

        ' The ticked sections run one after another in this fixed order, all against the same
        ' copied workbook.
        If chkB2B.Checked = True Then CalB2B()
        If chkB2CS.Checked = True Then CalB2CS()
        If chkExempted.Checked = True Then CalSaleExemptd()
        If chkHsnCode.Checked = True Then CalHSN()
        If chkB2CL.Checked = True Then CalB2CL()
        If chkEXP.Checked = True Then CalExport()
        If chkCDnr.Checked = True Then CalCrDrWithGSTno()
        If chkCDNur.Checked = True Then CalCrDrWOGSTno()
        If chkDocs.Checked = True Then FillDocs()

        MsgBox("GSTR 1 Files Created ! You can find the file " + strFileName)

    End Sub

    Private Sub CalGSTR1_CSV()

        lblWait.Visible = True
        txtSubForm.Visible = True
        ProgressBar1.Visible = True

        ' Each ticked box calls the _2 routine with the same name, in the same order as the Excel
        ' mode.
        If chkB2B.Checked = True Then Calb2b_2()
        If chkB2CS.Checked = True Then CalB2CS_2()
        If chkExempted.Checked = True Then CalSaleExemptd_2()
        If chkHsnCode.Checked = True Then CalHSN_2()
        If chkB2CL.Checked = True Then CalB2CL_2()
        If chkEXP.Checked = True Then CalExport_2()
        If chkCDnr.Checked = True Then CalCrDrWithGSTno_2()
        If chkCDNur.Checked = True Then CalCrDrWOGSTNo_2()
        If chkDocs.Checked = True Then FillDocs_2()

        MsgBox("GSTR 1 Files Created ! You can find the file " + strFileName)

    End Sub
End Class
