Imports System.Data.OleDb
Partial Public Class masParty
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Enter moves focus through the contact fields in a fixed chain (Pin, Phone, Fax, LicNo,
    ''' GSTNo, Email, Contact, MobNo, PanNo, Aadhar, Save); Select(Length, 0) puts the caret after
    ''' any existing text instead of selecting it.
    ''' </summary>
    Private Sub txtPin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPin.KeyPress
        If e.KeyChar = Chr(13) Then
            txtPhone.Select(txtPhone.Text.Length, 0)
            txtPhone.Focus()
        End If
    End Sub

    Private Sub txtPhone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPhone.KeyPress
        If e.KeyChar = Chr(13) Then
            txtFax.Select(txtFax.Text.Length, 0)
            txtFax.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The next handler in the chain hands off to txtGSTNo, whose own Enter handler checks the
    ''' value's length before moving on.
    ''' </summary>
    Private Sub txtFax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFax.KeyPress
        If e.KeyChar = Chr(13) Then
            txtLicNo.Select(txtLicNo.Text.Length, 0)
            txtLicNo.Focus()
        End If
    End Sub
    Private Sub txtLicNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLicNo.KeyPress
        If e.KeyChar = Chr(13) Then
            txtGSTNo.Select(txtGSTNo.Text.Length, 0)
            txtGSTNo.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Although named txtLstTin, this handles txtGSTNo; on Enter a non-empty value under 11
    ''' characters is refused and focus stays, so 10 characters are blocked here while 11 to 14 pass
    ''' but are still rejected by the 15-character check in cmdSave_Click.
    ''' </summary>
    Private Sub txtLstTin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGSTNo.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtGSTNo.Text <> "" And Len(txtGSTNo.Text) < 11 Then
                MsgBox("Wrong TIN No....")
                txtGSTNo.Focus()
                Exit Sub
            End If
            txtEmail.Focus()
        End If
    End Sub
    Private Sub txtEmail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmail.KeyPress
        If e.KeyChar = Chr(13) Then
            txtContact.Focus()
        End If
    End Sub
    Private Sub txtContact_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtContact.KeyPress
        If e.KeyChar = Chr(13) Then
            txtMobNo.Focus()
        End If
    End Sub
    Private Sub txtMobNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMobNo.KeyPress
        If e.KeyChar = Chr(13) Then
            txtPanNo.Focus()
        End If
    End Sub
    Private Sub txtPanNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPanNo.KeyPress
        If e.KeyChar = Chr(13) Then
            txtAadhar.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The last field in the Enter chain moves focus to the Save button, so a further Enter press
    ''' can trigger the save.
    ''' </summary>
    Private Sub txtAadhar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAadhar.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdSave.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Validates and normalises the form, resolves group, under-party and city codes, then inserts
    ''' (Flag 1) or updates (Flag 2) the Party_Mas row, pushes group or under-party changes into
    ''' Ledger_Trn and reloads the grid.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim GroupCode, UnderCode, pStatus As String
        Dim CityCode As String = ""
        Dim Dr, Cr, DrK, CrK As Double
        Dim TCS As String
        ' A system ledger may only be saved under its original code xOCode; if the code matches,
        ' the save continues.
        If Me.xSystem = "Y" And Me.xOCode <> Me.txtCode.Text Then
            MsgBox("Can Not MODIFY the ledger. It is SYSTEM DESIGNED LEDGER.")
            Exit Sub
        End If
        If chkTCS.Checked Then
            TCS = "Y"
        Else
            TCS = "N"
        End If
        ' Empty text fields become "-", and most get single quotes doubled for the SQL strings,
        ' e.g. ab'c becomes AB''C; the escaped text stays in the box, so later statements use
        ' these fields without escaping them again.
        If txtCode.Text = "" Then txtCode.Text = "-" Else txtCode.Text = UCase(Replace(txtCode.Text, "'", "''"))
        If txtName.Text = "" Then txtName.Text = "-"
        txtName.Text = UCase(txtName.Text)
        If txtAddress.Text = "" Then txtAddress.Text = "-"
        txtAddress.Text = Trim(UCase(txtAddress.Text))
        ' A blank or non-numeric opening balance is reset to "0" so that Val below yields 0.
        If txtObal.Text = "" Or Not IsNumeric(txtObal.Text) Then txtObal.Text = "0"
        If cmbCity.Text = "" Then cmbCity.Text = "-" Else cmbCity.Text = Replace(cmbCity.Text, "'", "''")
        cmbCity.Text = UCase(cmbCity.Text)
        If txtPin.Text = "" Then txtPin.Text = "-" Else txtPin.Text = Replace(txtPin.Text, "'", "''")
        If txtPhone.Text = "" Then txtPhone.Text = "-" Else txtPhone.Text = Replace(txtPhone.Text, "'", "''")
        If txtFax.Text = "" Then txtFax.Text = "-" Else txtFax.Text = Replace(txtFax.Text, "'", "''")
        If txtLicNo.Text = "" Then txtLicNo.Text = "-" Else txtLicNo.Text = Replace(txtLicNo.Text, "'", "''")
        If txtGSTNo.Text = "" Then txtGSTNo.Text = "-" Else txtGSTNo.Text = Replace(txtGSTNo.Text, "'", "''")
        If txtEmail.Text = "" Then txtEmail.Text = "-" Else txtEmail.Text = Replace(txtEmail.Text, "'", "''")
        If txtContact.Text = "" Then txtContact.Text = "-"
        If txtMobNo.Text = "" Then txtMobNo.Text = "-" Else txtMobNo.Text = Replace(txtMobNo.Text, "'", "''")

        ' The balance is split by side, e.g. DR with 1500 gives Dr = 1500 and Cr = 0; if the combo
        ' shows neither DR nor CR, both stay at their default 0. The K pair works the same way,
        ' but txtObalK is not checked first, so Val of non-numeric text gives 0.
        If cmbODbCr.Text = "DR" Then Dr = Val(txtObal.Text) : Cr = 0
        If cmbODbCr.Text = "CR" Then Dr = 0 : Cr = Val(txtObal.Text)
        If cmbODbCrK.Text = "DR" Then DrK = Val(txtObalK.Text) : CrK = 0
        If cmbODbCrK.Text = "CR" Then DrK = 0 : CrK = Val(txtObalK.Text)

        ' CurrConn, CurrCmd and CurrDr are shared, and each reader is closed before the next
        ' command runs because an OleDb connection allows only one open reader.
        If (CurrConn.State = ConnectionState.Closed) Then CurrConn.Open()
        ' The group name in the combo must match a Group_Mas row; otherwise the save stops with
        ' focus on cmbGroup.
        CurrCmd = New OleDb.OleDbCommand("SELECT Grp_Code FROM Group_Mas WHERE Grp_Name='" & Replace(cmbGroup.Text, "'", "''") & "'", CurrConn)
        CurrDr = CurrCmd.ExecuteReader
        If CurrDr.HasRows Then
            CurrDr.Read()
            GroupCode = CurrDr("Grp_Code").ToString
            CurrDr.Close()
        Else

            CurrDr.Close()
            MsgBox("Please select the Correct Group!")
            cmbGroup.Focus()
            Exit Sub
        End If
        If btnPrimary.Checked = True Then pStatus = "P" Else pStatus = "S"
        ' The "-" placeholder set earlier is turned back into an empty string, so a missing GSTIN
        ' is stored empty and skips the length and duplicate checks.
        If txtGSTNo.Text = "-" Then txtGSTNo.Text = ""
        ' A non-empty GSTIN must be exactly 15 characters; 14 or 16 stops the save.
        If txtGSTNo.Text <> "" And Len(txtGSTNo.Text) <> 15 Then
            MsgBox("Wrong GSTIN. Please check...")
            txtGSTNo.Focus()
            Exit Sub
        End If
        If txtGSTNo.Text <> "" Then
            ' Looks for another party in the same group with this GSTIN but a different name. Only
            ' an add (Flag 1) is blocked by a match; in other modes the reader is just closed.
            CurrCmd = New OleDbCommand("SELECT Pr_GstNo,Pr_Name FROM Party_Mas WHERE Pr_GstNo='" & txtGSTNo.Text & "' And Pr_Name<>'" & Replace(txtName.Text, "'", "''") & "' And Grp_Code='" & GroupCode & "'", CurrConn)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows And Flag = 1 Then
                CurrDr.Read()
                MsgBox("The SAME TIN NO is exist with " & CurrDr("Pr_Name").ToString)
                CurrDr.Close()
                txtGSTNo.Focus()
                Exit Sub
            End If
            If Not CurrDr.IsClosed Then CurrDr.Close()
        End If

        ' For a secondary party, txtUnder must hold an existing Pr_Code, otherwise the save stops
        ' with focus on txtUnder.
        If btnSecondary.Checked = True Then
            CurrCmd = New OleDbCommand("SELECT Pr_Code FROM Party_Mas WHERE Pr_Code='" & Replace(txtUnder.Text, "'", "''") & "'", CurrConn)
            CurrDr = CurrCmd.ExecuteReader
            If CurrDr.HasRows Then
                CurrDr.Read()
                UnderCode = CurrDr("Pr_Code").ToString
                CurrDr.Close()
            Else

                CurrDr.Close()
                MsgBox("Please select the Under Party!")
                txtUnder.Focus()
                Exit Sub
            End If
        End If
        ' cmbCity.Text was already escaped above. If no City_Mas row matches, CityCode stays ""
        ' and the save still goes ahead.
        CurrCmd = New OleDbCommand("SELECT City_Code FROM City_Mas WHERE City_Name='" & cmbCity.Text & "' ", CurrConn)
        CurrDr = CurrCmd.ExecuteReader()
        If CurrDr.HasRows Then
            CurrDr.Read()
            CityCode = CurrDr("City_Code")
        End If
        If Not CurrDr.IsClosed Then CurrDr.Close()

        If txtGSTNo.Text <> "" And Len(txtGSTNo.Text) < 11 Then
            MsgBox("Wrong TIN No....")
            txtGSTNo.Focus()
            Exit Sub
        End If


        Dim ChequeDate As String
        ' mFirstParty holds the name here and is replaced by the saved code further down, before
        ' GetFirstParty runs.
        mFirstParty = txtName.Text

        If (CurrConn.State = ConnectionState.Closed) Then CurrConn.Open()
        ' Only the steps from here on are inside the Try; failures in the lookups above are not
        ' caught by this handler.
        Try
            If Flag = 1 Then
                ChequeDate = Format(Date.Now, "MM/dd/yyyy")
                ' When the code still equals the value in txtGetVchrNo, GetVchrNo is called before
                ' the duplicate-code check runs.
                If txtCode.Text = txtGetVchrNo.Text Then GetVchrNo()
                If (CurrConn.State = ConnectionState.Closed) Then CurrConn.Open()
                ' An add is refused if the code already exists; the message names the party that
                ' owns it.
                CurrCmd = New OleDbCommand("Select Pr_Code,Pr_Name FROM Party_Mas WHERE Pr_Code='" & Me.txtCode.Text & "'", CurrConn)
                CurrDr = CurrCmd.ExecuteReader
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    MsgBox("This Ledger Code is already assigned to : " & CurrDr("Pr_Name").ToString & ". Change the CODE.")
                    Me.txtCode.Focus() : CurrDr.Close() : Exit Sub
                End If
                If Not CurrDr.IsClosed Then CurrDr.Close()

                ' TCSNotApply receives "Y" when chkTCS is checked. The metal opening fields go
                ' through Val, so blank or non-numeric text is stored as 0.
                CurrCmd = New OleDbCommand("INSERT INTO Party_Mas (Company_Code,PR_CODE,PR_NAME,PR_ADDRESS,City_Name,CITY_PIN,PR_PHONE,PR_FAX,Pr_Email,PR_OBALdr,PR_OBALcr,PR_CONT,Pr_Mobile,PR_LICENCE,Pr_GstNo,GRP_CODE,PR_PS,PR_UNDER,Pr_PanNo,Pr_AadharNo,Pr_SilverOpen,Pr_GoldOpen,Pr_SilverOpenK,Pr_GoldOpenK,Pr_ObalDrK,Pr_ObalCrK,TCSNotApply,City_Code) VALUES ('" & CompCode & "','" & txtCode.Text & "','" & Replace(txtName.Text, "'", "''") & "','" & Replace(txtAddress.Text, "'", "''") & "','" & cmbCity.Text & "','" & txtPin.Text & "','" & txtPhone.Text & "','" & txtFax.Text & "','" & txtEmail.Text & "','" & Dr & "','" & Cr & "','" & Replace(txtContact.Text, "'", "''") & "','" & txtMobNo.Text & "','" & txtLicNo.Text & "','" & txtGSTNo.Text & "','" & GroupCode & "','" & pStatus & "','" & Replace(txtUnder.Text, "'", "''") & "','" & Replace(txtPanNo.Text, "'", "''") & "','" & Replace(txtAadhar.Text, "'", "''") & "'," & Val(Me.txtSilverOpen.Text) & "," & Val(Me.txtGoldOpen.Text) & "," & Val(Me.txtSilverOpenK.Text) & "," & Val(Me.txtGoldOpenK.Text) & "," & DrK & "," & CrK & ",'" & TCS & "','" & CityCode & "')", CurrConn) : CurrCmd.ExecuteNonQuery()
                MessageBox.Show("Record Saved.")
            End If
            If Flag = 2 Then
                If Not CurrDr.IsClosed Then CurrDr.Close()

                ' The row is matched by the code currently in txtCode, the same value PR_CODE is
                ' set to.
                CurrCmd = New OleDbCommand("UPDATE Party_Mas SET PR_CODE='" & txtCode.Text & "',PR_NAME='" & Replace(txtName.Text, "'", "''") & "',PR_ADDRESS='" & Replace(txtAddress.Text, "'", "''") & "',City_Name='" & cmbCity.Text & "',CITY_PIN='" & txtPin.Text & "',PR_PHONE='" & txtPhone.Text & "',PR_FAX='" & txtFax.Text & "',Pr_Email='" & txtEmail.Text & "',PR_OBALdr='" & Dr & "',PR_OBALcr='" & Cr & "',PR_CONT='" & Replace(txtContact.Text, "'", "''") & "',PR_Mobile='" & txtMobNo.Text & "',PR_LICENCE='" & txtLicNo.Text & "',Pr_GstNo='" & txtGSTNo.Text & "',GRP_CODE='" & GroupCode & "',PR_PS='" & pStatus & "',PR_UNDER='" & Replace(txtUnder.Text, "'", "''") & "',Pr_PanNo='" & Replace(txtPanNo.Text, "'", "''") & "',Pr_AadharNo='" & Replace(txtAadhar.Text, "'", "''") & "',Pr_SilverOpen=" & Val(txtSilverOpen.Text) & ",Pr_GoldOpen=" & Val(txtGoldOpen.Text) & ",Pr_SilverOpenK=" & Val(txtSilverOpenK.Text) & ",Pr_GoldOpenK=" & Val(txtGoldOpenK.Text) & ",Pr_ObalDrK=" & DrK & ",Pr_ObalCrK=" & CrK & ",TCSNotApply='" & TCS & "',City_Code='" & CityCode & "' WHERE Pr_Code='" & txtCode.Text & "'", CurrConn) : CurrCmd.ExecuteNonQuery()
                MessageBox.Show("Record Saved.")
            End If
            ' When the group differs from oGroup, every Ledger_Trn row for this code is moved to
            ' the new group so transactions follow the ledger.
            If GroupCode <> oGroup Then
                If Not CurrDr.IsClosed Then CurrDr.Close()

                CurrCmd = New OleDbCommand("UPDATE Ledger_Trn SET Grp_Code='" & GroupCode & "' WHERE Pr_Code='" & txtCode.Text & "' ", CurrConn) : CurrCmd.ExecuteNonQuery()
            End If
            ' Likewise, a change from xOUnder rewrites MainLedger on this code's Ledger_Trn rows;
            ' an empty txtUnder writes an empty MainLedger.
            If xOUnder <> txtUnder.Text Then
                If Not CurrDr.IsClosed Then CurrDr.Close()

                CurrCmd = New OleDbCommand("UPDATE Ledger_Trn SET MainLedger='" & Replace(txtUnder.Text, "'", "''") & "' WHERE Pr_Code='" & txtCode.Text & "' ", CurrConn) : CurrCmd.ExecuteNonQuery()
            End If

            ' Setting btnPrimary fires its CheckedChanged handler if it was not already checked,
            ' which also hides the under-party controls and may move focus to txtAddress.
            btnPrimary.Checked = True
            LblUnderParty.Visible = False
            lblUnderName.Visible = False
            txtUnder.Visible = False

            ' strSQL is chosen before FillDataInGrid runs; a non-empty FilterCode limits the list
            ' to that group's parties, ordered by name.
            If FilterCode = "" Then
                strSQL = "Select Pr_Code,Pr_Name,Grp_Code,Grp_Name,Pr_OBalDr,Pr_OBalCr,Pr_Address,City_Name,City_Pin,Pr_Phone,Pr_Fax,Pr_Licence,Pr_GstNo,Pr_Cont,Pr_Mobile,Pr_Ps,Pr_Under,Pr_PanNo,Pr_AadharNo,Pr_Email,Pr_CamtDr,Pr_CAmtCr,Pr_system,Pr_SilverOpen,Pr_GoldOpen,Pr_SilverOpenK,Pr_GoldOpenK,Pr_OBalDrK,Pr_OBalCrK,TCSNotApply  FROM Party_Detail ORDER BY Pr_Name"
            Else
                strSQL = "Select Pr_Code,Pr_Name,Grp_Code,Grp_Name,Pr_OBalDr,Pr_OBalCr,Pr_Address,City_Name,City_Pin,Pr_Phone,Pr_Fax,Pr_Licence,Pr_GstNo,Pr_Cont,Pr_Mobile,Pr_Ps,Pr_Under,Pr_PanNo,Pr_AadharNo,Pr_Email,Pr_CamtDr,Pr_CAmtCr,Pr_system,Pr_SilverOpen,Pr_GoldOpen,Pr_SilverOpenK,Pr_GoldOpenK,Pr_OBalDrK,Pr_OBalCrK,TCSNotApply  FROM Party_Detail WHERE Grp_Code='" & FilterCode & "' ORDER BY Pr_Name"
            End If

            cmdSave.Enabled = False

            ' The saved name is put into txtSearch, which receives focus at the end of the save.
            txtSearch.Text = txtName.Text

            ' LCode and LName keep the saved party's code and name; txtUnder_KeyPress reads these
            ' same fields after its picker dialog closes.
            LCode = txtCode.Text
            LName = txtName.Text

            ' mFirstParty is set to the saved code before ClearFields, FillDataInGrid and
            ' GetFirstParty run, in that order.
            mFirstParty = txtCode.Text
            ClearFields()
            FillDataInGrid()
            GetFirstParty()
            txtSearch.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Choosing primary hides the under-party controls; focus moves only when not in "PHELP" mode,
    ''' so the picker dialog does not jump focus.
    ''' </summary>
    Private Sub btnPrimary_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrimary.CheckedChanged
        If btnPrimary.Checked = True Then
            LblUnderParty.Visible = False
            lblUnderName.Visible = False
            txtUnder.Visible = False
        End If
        If ProcedureName <> "PHELP" Then
            txtAddress.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Choosing secondary shows the under-party controls and, outside "PHELP" mode, focuses
    ''' txtUnder for entry.
    ''' </summary>
    Private Sub btnSecondary_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSecondary.CheckedChanged
        If btnSecondary.Checked = True Then
            LblUnderParty.Visible = True
            lblUnderName.Visible = True
            txtUnder.Visible = True
            If ProcedureName <> "PHELP" Then
                txtUnder.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' On Enter, an empty txtUnder opens another masParty as a modal picker; a filled one is looked
    ''' up directly in Party_Detail.
    ''' </summary>
    Private Sub txtUnder_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUnder.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                ' FilterCode is cleared so the picker lists every group, and ProcedureName is
                ' "PHELP" only while the dialog is open.
                If txtUnder.Text = "" Then
                    FilterCode = ""
                    ProcedureName = "PHELP"
                    Using frm As New masParty
                        frm.ShowDialog()
                    End Using
                    ' After the dialog closes, the mode is reset and the under code and name are
                    ' taken from LCode and LName.
                    ProcedureName = ""
                    Me.txtUnder.Text = LCode
                    Me.lblUnderName.Text = LName
                End If
                ' If NotSelected is set, focus stays on txtUnder and the lookup is skipped.
                If NotSelected Then txtUnder.Focus() : Exit Sub

                If (CurrConn.State = ConnectionState.Closed) Then CurrConn.Open()
                ' A matching code shows the party's name and moves on to txtAddress; no match
                ' shows a message and keeps focus on txtUnder.
                CurrCmd = New OleDbCommand("Select * FROM Party_Detail WHERE Pr_Code='" & Replace(txtUnder.Text, "'", "''") & "'", CurrConn)
                CurrDr = CurrCmd.ExecuteReader()
                If CurrDr.HasRows Then
                    CurrDr.Read()
                    lblUnderName.Text = CurrDr("pR_nAME")
                    txtAddress.Focus()
                Else

                    CurrDr.Close()
                    MsgBox("No such Ledger Head exist! Try again")
                    txtUnder.Focus()
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message & " Error in Party Name")
        End Try
    End Sub

    ''' <summary>
    ''' The search option buttons set SearchColumn; in the strSQL column list, position 1 is
    ''' Pr_Name, 9 is Pr_Phone, 6 is Pr_Address and 0 is Pr_Code.
    ''' </summary>
    Private Sub btnGeneral_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGeneral.CheckedChanged
        SearchColumn = 1
        txtSearch.Focus()
    End Sub

    Private Sub btnTelephone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTelephone.CheckedChanged
        SearchColumn = 9
        txtSearch.Focus()
    End Sub
    Private Sub btnAddress_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddress.CheckedChanged
        SearchColumn = 6
        txtSearch.Focus()

    End Sub

    Private Sub btnCode_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCode.CheckedChanged
        SearchColumn = 0
        txtSearch.Focus()

    End Sub

    ''' <summary>
    ''' SearchType is "GLOBAL" only while chkGlobal is checked, and is empty otherwise.
    ''' </summary>
    Private Sub chkGlobal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGlobal.CheckedChanged
        If chkGlobal.Checked = True Then SearchType = "GLOBAL" Else SearchType = ""
        txtSearch.Focus()
    End Sub

End Class
