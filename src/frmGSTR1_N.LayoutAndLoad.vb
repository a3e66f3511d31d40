Partial Class frmGSTR1_N
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGSTR1_N))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkDocs = New System.Windows.Forms.CheckBox()
        Me.btnCal = New System.Windows.Forms.Button()
        Me.chkHsnCode = New System.Windows.Forms.CheckBox()
        Me.chkExempted = New System.Windows.Forms.CheckBox()
        Me.chkEXP = New System.Windows.Forms.CheckBox()
        Me.chkCDNur = New System.Windows.Forms.CheckBox()
        Me.chkCDnr = New System.Windows.Forms.CheckBox()
        Me.chkB2CS = New System.Windows.Forms.CheckBox()
        Me.chkB2CL = New System.Windows.Forms.CheckBox()
        Me.chkB2B = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbtExcel = New System.Windows.Forms.RadioButton()
        Me.rbtCSV = New System.Windows.Forms.RadioButton()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.txtSubForm = New System.Windows.Forms.TextBox()
        Me.lblWait = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.txtFormName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtToDate = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpToDate = New System.Windows.Forms.DateTimePicker()
        Me.txtFromDate = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpFromDate = New System.Windows.Forms.DateTimePicker()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.HeaderText = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.HeaderText)
        Me.Panel1.Controls.Add(Me.chkDocs)
        Me.Panel1.Controls.Add(Me.btnCal)
        Me.Panel1.Controls.Add(Me.chkHsnCode)
        Me.Panel1.Controls.Add(Me.chkExempted)
        Me.Panel1.Controls.Add(Me.chkEXP)
        Me.Panel1.Controls.Add(Me.chkCDNur)
        Me.Panel1.Controls.Add(Me.chkCDnr)
        Me.Panel1.Controls.Add(Me.chkB2CS)
        Me.Panel1.Controls.Add(Me.chkB2CL)
        Me.Panel1.Controls.Add(Me.chkB2B)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        Me.Panel1.Controls.Add(Me.txtSubForm)
        Me.Panel1.Controls.Add(Me.lblWait)
        Me.Panel1.Controls.Add(Me.cmdOk)
        Me.Panel1.Controls.Add(Me.cmdExit)
        Me.Panel1.Controls.Add(Me.txtFormName)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtToDate)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.dtpToDate)
        Me.Panel1.Controls.Add(Me.txtFromDate)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.dtpFromDate)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(398, 390)
        Me.Panel1.TabIndex = 0
        '
        'chkDocs
        '
        Me.chkDocs.AutoSize = True
        Me.chkDocs.Checked = True
        Me.chkDocs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDocs.Location = New System.Drawing.Point(100, 272)
        Me.chkDocs.Name = "chkDocs"
        Me.chkDocs.Size = New System.Drawing.Size(80, 17)
        Me.chkDocs.TabIndex = 587
        Me.chkDocs.Text = "Documents"
        Me.chkDocs.UseVisualStyleBackColor = True
        '
        'btnCal
        '
        Me.btnCal.Location = New System.Drawing.Point(137, 147)
        Me.btnCal.Name = "btnCal"
        Me.btnCal.Size = New System.Drawing.Size(122, 23)
        Me.btnCal.TabIndex = 586
        Me.btnCal.Text = "Re-Calculate Values"
        Me.btnCal.UseVisualStyleBackColor = True
        '
        'chkHsnCode
        '
        Me.chkHsnCode.AutoSize = True
        Me.chkHsnCode.Checked = True
        Me.chkHsnCode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHsnCode.Location = New System.Drawing.Point(100, 249)
        Me.chkHsnCode.Name = "chkHsnCode"
        Me.chkHsnCode.Size = New System.Drawing.Size(77, 17)
        Me.chkHsnCode.TabIndex = 582
        Me.chkHsnCode.Text = "HSN Code"
        Me.chkHsnCode.UseVisualStyleBackColor = True
        '
        'chkExempted
        '
        Me.chkExempted.AutoSize = True
        Me.chkExempted.Checked = True
        Me.chkExempted.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkExempted.Location = New System.Drawing.Point(100, 226)
        Me.chkExempted.Name = "chkExempted"
        Me.chkExempted.Size = New System.Drawing.Size(97, 17)
        Me.chkExempted.TabIndex = 581
        Me.chkExempted.Text = "Exempted Sale"
        Me.chkExempted.UseVisualStyleBackColor = True
        '
        'chkEXP
        '
        Me.chkEXP.AutoSize = True
        Me.chkEXP.Checked = True
        Me.chkEXP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEXP.Location = New System.Drawing.Point(215, 249)
        Me.chkEXP.Name = "chkEXP"
        Me.chkEXP.Size = New System.Drawing.Size(80, 17)
        Me.chkEXP.TabIndex = 580
        Me.chkEXP.Text = "Export Sale"
        Me.chkEXP.UseVisualStyleBackColor = True
        '
        'chkCDNur
        '
        Me.chkCDNur.AutoSize = True
        Me.chkCDNur.Checked = True
        Me.chkCDNur.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCDNur.Location = New System.Drawing.Point(215, 226)
        Me.chkCDNur.Name = "chkCDNur"
        Me.chkCDNur.Size = New System.Drawing.Size(135, 17)
        Me.chkCDNur.TabIndex = 579
        Me.chkCDNur.Text = "Crn/Drn Un-Registered"
        Me.chkCDNur.UseVisualStyleBackColor = True
        '
        'chkCDnr
        '
        Me.chkCDnr.AutoSize = True
        Me.chkCDnr.Checked = True
        Me.chkCDnr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCDnr.Location = New System.Drawing.Point(215, 203)
        Me.chkCDnr.Name = "chkCDnr"
        Me.chkCDnr.Size = New System.Drawing.Size(118, 17)
        Me.chkCDnr.TabIndex = 578
        Me.chkCDnr.Text = "Crn/Drn Registered"
        Me.chkCDnr.UseVisualStyleBackColor = True
        '
        'chkB2CS
        '
        Me.chkB2CS.AutoSize = True
        Me.chkB2CS.Checked = True
        Me.chkB2CS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkB2CS.Location = New System.Drawing.Point(100, 203)
        Me.chkB2CS.Name = "chkB2CS"
        Me.chkB2CS.Size = New System.Drawing.Size(62, 17)
        Me.chkB2CS.TabIndex = 577
        Me.chkB2CS.Text = "B 2 C S"
        Me.chkB2CS.UseVisualStyleBackColor = True
        '
        'chkB2CL
        '
        Me.chkB2CL.AutoSize = True
        Me.chkB2CL.Checked = True
        Me.chkB2CL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkB2CL.Location = New System.Drawing.Point(215, 180)
        Me.chkB2CL.Name = "chkB2CL"
        Me.chkB2CL.Size = New System.Drawing.Size(61, 17)
        Me.chkB2CL.TabIndex = 576
        Me.chkB2CL.Text = "B 2 C L"
        Me.chkB2CL.UseVisualStyleBackColor = True
        '
        'chkB2B
        '
        Me.chkB2B.AutoSize = True
        Me.chkB2B.Checked = True
        Me.chkB2B.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkB2B.Location = New System.Drawing.Point(100, 180)
        Me.chkB2B.Name = "chkB2B"
        Me.chkB2B.Size = New System.Drawing.Size(52, 17)
        Me.chkB2B.TabIndex = 575
        Me.chkB2B.Text = "B 2 B"
        Me.chkB2B.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtExcel)
        Me.GroupBox1.Controls.Add(Me.rbtCSV)
        Me.GroupBox1.Location = New System.Drawing.Point(100, 104)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(205, 41)
        Me.GroupBox1.TabIndex = 574
        Me.GroupBox1.TabStop = False
        '
        'rbtExcel
        '
        Me.rbtExcel.AutoSize = True
        Me.rbtExcel.Location = New System.Drawing.Point(6, 12)
        Me.rbtExcel.Name = "rbtExcel"
        Me.rbtExcel.Size = New System.Drawing.Size(86, 17)
        Me.rbtExcel.TabIndex = 2
        Me.rbtExcel.Text = "Excel Format"
        Me.rbtExcel.UseVisualStyleBackColor = True
        '
        'rbtCSV
        '
        Me.rbtCSV.AutoSize = True
        Me.rbtCSV.Checked = True
        Me.rbtCSV.Location = New System.Drawing.Point(109, 12)
        Me.rbtCSV.Name = "rbtCSV"
        Me.rbtCSV.Size = New System.Drawing.Size(81, 17)
        Me.rbtCSV.TabIndex = 1
        Me.rbtCSV.TabStop = True
        Me.rbtCSV.Text = "CSV Format"
        Me.rbtCSV.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(95, 322)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(210, 15)
        Me.ProgressBar1.TabIndex = 573
        Me.ProgressBar1.Visible = False
        '
        'txtSubForm
        '
        Me.txtSubForm.Location = New System.Drawing.Point(180, 298)
        Me.txtSubForm.Name = "txtSubForm"
        Me.txtSubForm.Size = New System.Drawing.Size(125, 20)
        Me.txtSubForm.TabIndex = 572
        Me.txtSubForm.Visible = False
        '
        'lblWait
        '
        Me.lblWait.AutoSize = True
        Me.lblWait.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWait.Location = New System.Drawing.Point(92, 299)
        Me.lblWait.Name = "lblWait"
        Me.lblWait.Size = New System.Drawing.Size(82, 15)
        Me.lblWait.TabIndex = 571
        Me.lblWait.Text = "Form Name"
        Me.lblWait.Visible = False
        '
        'cmdOk
        '
        Me.cmdOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOk.Image = CType(resources.GetObject("cmdOk.Image"), System.Drawing.Image)
        Me.cmdOk.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdOk.Location = New System.Drawing.Point(198, 344)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(53, 37)
        Me.cmdOk.TabIndex = 567
        Me.cmdOk.Text = "&Ok"
        Me.cmdOk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdExit.Location = New System.Drawing.Point(144, 344)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(53, 37)
        Me.cmdExit.TabIndex = 568
        Me.cmdExit.Text = "E&xit"
        Me.cmdExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'txtFormName
        '
        Me.txtFormName.Location = New System.Drawing.Point(100, 78)
        Me.txtFormName.Name = "txtFormName"
        Me.txtFormName.Size = New System.Drawing.Size(205, 20)
        Me.txtFormName.TabIndex = 97
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 15)
        Me.Label4.TabIndex = 96
        Me.Label4.Text = "Form Name"
        '
        'txtToDate
        '
        Me.txtToDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToDate.Location = New System.Drawing.Point(281, 55)
        Me.txtToDate.Name = "txtToDate"
        Me.txtToDate.Size = New System.Drawing.Size(83, 21)
        Me.txtToDate.TabIndex = 93
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(219, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 15)
        Me.Label3.TabIndex = 95
        Me.Label3.Text = "Date To"
        '
        'dtpToDate
        '
        Me.dtpToDate.Location = New System.Drawing.Point(365, 55)
        Me.dtpToDate.Name = "dtpToDate"
        Me.dtpToDate.Size = New System.Drawing.Size(20, 20)
        Me.dtpToDate.TabIndex = 94
        '
        'txtFromDate
        '
        Me.txtFromDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFromDate.Location = New System.Drawing.Point(100, 55)
        Me.txtFromDate.Name = "txtFromDate"
        Me.txtFromDate.Size = New System.Drawing.Size(83, 21)
        Me.txtFromDate.TabIndex = 90
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 15)
        Me.Label2.TabIndex = 92
        Me.Label2.Text = "Date From"
        '
        'dtpFromDate
        '
        Me.dtpFromDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFromDate.Location = New System.Drawing.Point(185, 55)
        Me.dtpFromDate.Name = "dtpFromDate"
        Me.dtpFromDate.Size = New System.Drawing.Size(20, 21)
        Me.dtpFromDate.TabIndex = 91
        '
        'HeaderText
        '
        Me.HeaderText.AutoEllipsis = True
        Me.HeaderText.AutoSize = True
        Me.HeaderText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HeaderText.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderText.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.HeaderText.Location = New System.Drawing.Point(-1, -1)
        Me.HeaderText.Name = "HeaderText"
        Me.HeaderText.Size = New System.Drawing.Size(78, 22)
        Me.HeaderText.TabIndex = 731
        Me.HeaderText.Text = "GSTR-1"
        '
        'frmGSTR1_N
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(403, 395)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmGSTR1_N"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GSTR 1 Reports (NEW)"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Runs once as the form opens. The report name is copied into rName and shown in txtFormName,
    ''' and the visible options are set from it.
    ''' </summary>
    Private Sub frmGSTR1_N_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The GSTR 2 check below reads this copy, so it has to be set before that test runs.
        rName = ReportName
        txtFormName.Text = rName
        ' Only an exact match on "GSTR 2" hides these options; any other name keeps them all
        ' visible. Hiding GroupBox1 hides both format buttons, so rbtCSV stays selected from the
        ' designer default.
        If rName = "GSTR 2" Then
            GroupBox1.Visible = False
            ' lblWait and txtSubForm already start hidden from the designer, so for GSTR 2 only
            ' hiding GroupBox1 changes what shows when the form loads.
            lblWait.Visible = False
            txtSubForm.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Closes the shared CurrConn before the form. Code such as frmGenEwayBill opens CurrConn again
    ''' when it finds it closed.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' The check skips Close when the connection is not open.
        If CurrConn.State = ConnectionState.Open Then CurrConn.Close()
        Me.Close()
    End Sub
End Class
