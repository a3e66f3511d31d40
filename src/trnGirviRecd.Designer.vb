<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class trnGirviRecd
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.HeaderText = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtAcNo = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblVchrNo = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtOpenDate = New System.Windows.Forms.TextBox
        Me.dtpOpenDate = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCsCode = New System.Windows.Forms.TextBox
        Me.txtCsName = New System.Windows.Forms.TextBox
        Me.txtCsPhone = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCsAddress = New System.Windows.Forms.TextBox
        Me.txtCsCity = New System.Windows.Forms.TextBox
        Me.ItemGrid = New System.Windows.Forms.DataGridView
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtTotPcs = New System.Windows.Forms.TextBox
        Me.txtTotWeight = New System.Windows.Forms.TextBox
        Me.txtTotFine = New System.Windows.Forms.TextBox
        Me.txtTotValue = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtMoneyPaid = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtInttRate = New System.Windows.Forms.TextBox
        Me.cboRateType = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtPeriod = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmbCB = New System.Windows.Forms.ComboBox
        Me.GrpBank = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cboBankName = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtChqNo = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtRemark = New System.Windows.Forms.TextBox
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.cmdExit = New System.Windows.Forms.Button
        Me.colItmCode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colItmName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMetal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPcs = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colWeight = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPurity = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colFine = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colValue = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRemark = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Panel1.SuspendLayout()
        CType(Me.ItemGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBank.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.HeaderText)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtAcNo)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblVchrNo)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtOpenDate)
        Me.Panel1.Controls.Add(Me.dtpOpenDate)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtCsCode)
        Me.Panel1.Controls.Add(Me.txtCsName)
        Me.Panel1.Controls.Add(Me.txtCsPhone)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtCsAddress)
        Me.Panel1.Controls.Add(Me.txtCsCity)
        Me.Panel1.Controls.Add(Me.ItemGrid)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtTotPcs)
        Me.Panel1.Controls.Add(Me.txtTotWeight)
        Me.Panel1.Controls.Add(Me.txtTotFine)
        Me.Panel1.Controls.Add(Me.txtTotValue)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtMoneyPaid)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtInttRate)
        Me.Panel1.Controls.Add(Me.cboRateType)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.txtPeriod)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.cmbCB)
        Me.Panel1.Controls.Add(Me.GrpBank)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.txtRemark)
        Me.Panel1.Controls.Add(Me.cmdAdd)
        Me.Panel1.Controls.Add(Me.cmdSave)
        Me.Panel1.Controls.Add(Me.cmdEdit)
        Me.Panel1.Controls.Add(Me.cmdExit)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(860, 545)
        Me.Panel1.TabIndex = 0
        '
        'HeaderText
        '
        Me.HeaderText.BackColor = System.Drawing.Color.SteelBlue
        Me.HeaderText.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderText.ForeColor = System.Drawing.Color.White
        Me.HeaderText.Location = New System.Drawing.Point(0, 0)
        Me.HeaderText.Name = "HeaderText"
        Me.HeaderText.Size = New System.Drawing.Size(858, 30)
        Me.HeaderText.TabIndex = 0
        Me.HeaderText.Text = "GIRVI ACCOUNT OPENING"
        Me.HeaderText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Account No"
        '
        'txtAcNo
        '
        Me.txtAcNo.Location = New System.Drawing.Point(100, 37)
        Me.txtAcNo.Name = "txtAcNo"
        Me.txtAcNo.Size = New System.Drawing.Size(90, 20)
        Me.txtAcNo.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(210, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Voucher No"
        '
        'lblVchrNo
        '
        Me.lblVchrNo.AutoSize = True
        Me.lblVchrNo.Location = New System.Drawing.Point(290, 40)
        Me.lblVchrNo.Name = "lblVchrNo"
        Me.lblVchrNo.Size = New System.Drawing.Size(60, 13)
        Me.lblVchrNo.TabIndex = 4
        Me.lblVchrNo.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(400, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Date"
        '
        'txtOpenDate
        '
        Me.txtOpenDate.Location = New System.Drawing.Point(450, 37)
        Me.txtOpenDate.Name = "txtOpenDate"
        Me.txtOpenDate.Size = New System.Drawing.Size(90, 20)
        Me.txtOpenDate.TabIndex = 6
        '
        'dtpOpenDate
        '
        Me.dtpOpenDate.Location = New System.Drawing.Point(542, 37)
        Me.dtpOpenDate.Name = "dtpOpenDate"
        Me.dtpOpenDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpOpenDate.Size = New System.Drawing.Size(20, 20)
        Me.dtpOpenDate.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Party"
        '
        'txtCsCode
        '
        Me.txtCsCode.Location = New System.Drawing.Point(100, 67)
        Me.txtCsCode.Name = "txtCsCode"
        Me.txtCsCode.Size = New System.Drawing.Size(90, 20)
        Me.txtCsCode.TabIndex = 9
        '
        'txtCsName
        '
        Me.txtCsName.Location = New System.Drawing.Point(195, 67)
        Me.txtCsName.Name = "txtCsName"
        Me.txtCsName.ReadOnly = True
        Me.txtCsName.Size = New System.Drawing.Size(250, 20)
        Me.txtCsName.TabIndex = 10
        '
        'txtCsPhone
        '
        Me.txtCsPhone.Location = New System.Drawing.Point(455, 67)
        Me.txtCsPhone.Name = "txtCsPhone"
        Me.txtCsPhone.ReadOnly = True
        Me.txtCsPhone.Size = New System.Drawing.Size(120, 20)
        Me.txtCsPhone.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Address"
        '
        'txtCsAddress
        '
        Me.txtCsAddress.Location = New System.Drawing.Point(100, 94)
        Me.txtCsAddress.Name = "txtCsAddress"
        Me.txtCsAddress.ReadOnly = True
        Me.txtCsAddress.Size = New System.Drawing.Size(345, 20)
        Me.txtCsAddress.TabIndex = 13
        '
        'txtCsCity
        '
        Me.txtCsCity.Location = New System.Drawing.Point(455, 94)
        Me.txtCsCity.Name = "txtCsCity"
        Me.txtCsCity.ReadOnly = True
        Me.txtCsCity.Size = New System.Drawing.Size(120, 20)
        Me.txtCsCity.TabIndex = 14
        '
        'ItemGrid
        '
        Me.ItemGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colItmCode, Me.colItmName, Me.colMetal, Me.colPcs, Me.colWeight, Me.colPurity, Me.colFine, Me.colRate, Me.colValue, Me.colRemark})
        Me.ItemGrid.Location = New System.Drawing.Point(10, 125)
        Me.ItemGrid.Name = "ItemGrid"
        Me.ItemGrid.Size = New System.Drawing.Size(838, 220)
        Me.ItemGrid.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(250, 355)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Total"
        '
        'txtTotPcs
        '
        Me.txtTotPcs.Location = New System.Drawing.Point(395, 352)
        Me.txtTotPcs.Name = "txtTotPcs"
        Me.txtTotPcs.ReadOnly = True
        Me.txtTotPcs.Size = New System.Drawing.Size(50, 20)
        Me.txtTotPcs.TabIndex = 17
        '
        'txtTotWeight
        '
        Me.txtTotWeight.Location = New System.Drawing.Point(450, 352)
        Me.txtTotWeight.Name = "txtTotWeight"
        Me.txtTotWeight.ReadOnly = True
        Me.txtTotWeight.Size = New System.Drawing.Size(75, 20)
        Me.txtTotWeight.TabIndex = 18
        '
        'txtTotFine
        '
        Me.txtTotFine.Location = New System.Drawing.Point(530, 352)
        Me.txtTotFine.Name = "txtTotFine"
        Me.txtTotFine.ReadOnly = True
        Me.txtTotFine.Size = New System.Drawing.Size(75, 20)
        Me.txtTotFine.TabIndex = 19
        '
        'txtTotValue
        '
        Me.txtTotValue.Location = New System.Drawing.Point(610, 352)
        Me.txtTotValue.Name = "txtTotValue"
        Me.txtTotValue.ReadOnly = True
        Me.txtTotValue.Size = New System.Drawing.Size(85, 20)
        Me.txtTotValue.TabIndex = 20
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 385)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Amount Lent"
        '
        'txtMoneyPaid
        '
        Me.txtMoneyPaid.Location = New System.Drawing.Point(100, 382)
        Me.txtMoneyPaid.Name = "txtMoneyPaid"
        Me.txtMoneyPaid.Size = New System.Drawing.Size(100, 20)
        Me.txtMoneyPaid.TabIndex = 22
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(215, 385)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Interest %"
        '
        'txtInttRate
        '
        Me.txtInttRate.Location = New System.Drawing.Point(290, 382)
        Me.txtInttRate.Name = "txtInttRate"
        Me.txtInttRate.Size = New System.Drawing.Size(60, 20)
        Me.txtInttRate.TabIndex = 24
        '
        'cboRateType
        '
        Me.cboRateType.Location = New System.Drawing.Point(355, 382)
        Me.cboRateType.Name = "cboRateType"
        Me.cboRateType.Items.AddRange(New Object() {"Monthly", "Yearly"})
        Me.cboRateType.Size = New System.Drawing.Size(80, 21)
        Me.cboRateType.TabIndex = 25
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(450, 385)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 13)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "Period (Months)"
        '
        'txtPeriod
        '
        Me.txtPeriod.Location = New System.Drawing.Point(540, 382)
        Me.txtPeriod.Name = "txtPeriod"
        Me.txtPeriod.Size = New System.Drawing.Size(50, 20)
        Me.txtPeriod.TabIndex = 27
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 415)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 13)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "Paid By"
        '
        'cmbCB
        '
        Me.cmbCB.Location = New System.Drawing.Point(100, 412)
        Me.cmbCB.Name = "cmbCB"
        Me.cmbCB.Items.AddRange(New Object() {"Cash", "Bank"})
        Me.cmbCB.Size = New System.Drawing.Size(80, 21)
        Me.cmbCB.TabIndex = 29
        '
        'GrpBank
        '
        Me.GrpBank.Controls.Add(Me.Label11)
        Me.GrpBank.Controls.Add(Me.cboBankName)
        Me.GrpBank.Controls.Add(Me.Label12)
        Me.GrpBank.Controls.Add(Me.txtChqNo)
        Me.GrpBank.Location = New System.Drawing.Point(190, 402)
        Me.GrpBank.Name = "GrpBank"
        Me.GrpBank.Visible = False
        Me.GrpBank.Size = New System.Drawing.Size(400, 48)
        Me.GrpBank.TabIndex = 30
        Me.GrpBank.Text = ""
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(32, 13)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Bank"
        '
        'cboBankName
        '
        Me.cboBankName.Location = New System.Drawing.Point(45, 16)
        Me.cboBankName.Name = "cboBankName"
        Me.cboBankName.Size = New System.Drawing.Size(180, 21)
        Me.cboBankName.TabIndex = 32
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(235, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 13)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Chq No"
        '
        'txtChqNo
        '
        Me.txtChqNo.Location = New System.Drawing.Point(290, 16)
        Me.txtChqNo.Name = "txtChqNo"
        Me.txtChqNo.Size = New System.Drawing.Size(100, 20)
        Me.txtChqNo.TabIndex = 34
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 463)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 13)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "Remark"
        '
        'txtRemark
        '
        Me.txtRemark.Location = New System.Drawing.Point(100, 460)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(490, 20)
        Me.txtRemark.TabIndex = 36
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(100, 505)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(80, 28)
        Me.cmdAdd.TabIndex = 37
        Me.cmdAdd.Text = "&Add"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(190, 505)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(80, 28)
        Me.cmdSave.TabIndex = 38
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Location = New System.Drawing.Point(280, 505)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(80, 28)
        Me.cmdEdit.TabIndex = 39
        Me.cmdEdit.Text = "&Edit"
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.Location = New System.Drawing.Point(370, 505)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(80, 28)
        Me.cmdExit.TabIndex = 40
        Me.cmdExit.Text = "E&xit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'colItmCode
        '
        Me.colItmCode.HeaderText = "Item Code"
        Me.colItmCode.Name = "colItmCode"
        Me.colItmCode.Width = 80
        '
        'colItmName
        '
        Me.colItmName.HeaderText = "Item Name"
        Me.colItmName.Name = "colItmName"
        Me.colItmName.ReadOnly = True
        Me.colItmName.Width = 150
        '
        'colMetal
        '
        Me.colMetal.HeaderText = "Metal"
        Me.colMetal.Name = "colMetal"
        Me.colMetal.ReadOnly = True
        Me.colMetal.Width = 60
        '
        'colPcs
        '
        Me.colPcs.HeaderText = "Pcs"
        Me.colPcs.Name = "colPcs"
        Me.colPcs.Width = 50
        '
        'colWeight
        '
        Me.colWeight.HeaderText = "Gross Wt"
        Me.colWeight.Name = "colWeight"
        Me.colWeight.Width = 75
        '
        'colPurity
        '
        Me.colPurity.HeaderText = "Purity %"
        Me.colPurity.Name = "colPurity"
        Me.colPurity.Width = 65
        '
        'colFine
        '
        Me.colFine.HeaderText = "Fine Wt"
        Me.colFine.Name = "colFine"
        Me.colFine.ReadOnly = True
        Me.colFine.Width = 75
        '
        'colRate
        '
        Me.colRate.HeaderText = "Rate"
        Me.colRate.Name = "colRate"
        Me.colRate.Width = 70
        '
        'colValue
        '
        Me.colValue.HeaderText = "Value"
        Me.colValue.Name = "colValue"
        Me.colValue.ReadOnly = True
        Me.colValue.Width = 85
        '
        'colRemark
        '
        Me.colRemark.HeaderText = "Description"
        Me.colRemark.Name = "colRemark"
        Me.colRemark.Width = 150
        '
        'trnGirviRecd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(868, 553)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "trnGirviRecd"
        Me.Text = "Girvi Account Opening"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ItemGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBank.ResumeLayout(False)
        Me.GrpBank.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents HeaderText As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAcNo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblVchrNo As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtOpenDate As System.Windows.Forms.TextBox
    Friend WithEvents dtpOpenDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCsCode As System.Windows.Forms.TextBox
    Friend WithEvents txtCsName As System.Windows.Forms.TextBox
    Friend WithEvents txtCsPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCsAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtCsCity As System.Windows.Forms.TextBox
    Friend WithEvents ItemGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTotPcs As System.Windows.Forms.TextBox
    Friend WithEvents txtTotWeight As System.Windows.Forms.TextBox
    Friend WithEvents txtTotFine As System.Windows.Forms.TextBox
    Friend WithEvents txtTotValue As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMoneyPaid As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtInttRate As System.Windows.Forms.TextBox
    Friend WithEvents cboRateType As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPeriod As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbCB As System.Windows.Forms.ComboBox
    Friend WithEvents GrpBank As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboBankName As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtChqNo As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents colItmCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItmName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMetal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPcs As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWeight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPurity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRemark As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
