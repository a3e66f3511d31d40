<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class trnGirviTfr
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
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblVchrNo = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtVoucherDate = New System.Windows.Forms.TextBox
        Me.dtpVoucherDate = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtAcNo = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtAcDate = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtMoneyPaid = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtFromCode = New System.Windows.Forms.TextBox
        Me.txtFromName = New System.Windows.Forms.TextBox
        Me.ItemGrid = New System.Windows.Forms.DataGridView
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtTotPcs = New System.Windows.Forms.TextBox
        Me.txtTotWeight = New System.Windows.Forms.TextBox
        Me.txtTotFine = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtToCode = New System.Windows.Forms.TextBox
        Me.txtToName = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtAmount = New System.Windows.Forms.TextBox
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
        Me.colRatePer = New System.Windows.Forms.DataGridViewTextBoxColumn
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
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblVchrNo)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtVoucherDate)
        Me.Panel1.Controls.Add(Me.dtpVoucherDate)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtAcNo)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtAcDate)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtMoneyPaid)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtFromCode)
        Me.Panel1.Controls.Add(Me.txtFromName)
        Me.Panel1.Controls.Add(Me.ItemGrid)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtTotPcs)
        Me.Panel1.Controls.Add(Me.txtTotWeight)
        Me.Panel1.Controls.Add(Me.txtTotFine)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtToCode)
        Me.Panel1.Controls.Add(Me.txtToName)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.txtAmount)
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
        Me.Panel1.Size = New System.Drawing.Size(860, 530)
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
        Me.HeaderText.Text = "GIRVI TRANSFER"
        Me.HeaderText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Voucher No"
        '
        'lblVchrNo
        '
        Me.lblVchrNo.AutoSize = True
        Me.lblVchrNo.Location = New System.Drawing.Point(100, 40)
        Me.lblVchrNo.Name = "lblVchrNo"
        Me.lblVchrNo.Size = New System.Drawing.Size(60, 13)
        Me.lblVchrNo.TabIndex = 2
        Me.lblVchrNo.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(400, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Date"
        '
        'txtVoucherDate
        '
        Me.txtVoucherDate.Location = New System.Drawing.Point(450, 37)
        Me.txtVoucherDate.Name = "txtVoucherDate"
        Me.txtVoucherDate.Size = New System.Drawing.Size(90, 20)
        Me.txtVoucherDate.TabIndex = 4
        '
        'dtpVoucherDate
        '
        Me.dtpVoucherDate.Location = New System.Drawing.Point(542, 37)
        Me.dtpVoucherDate.Name = "dtpVoucherDate"
        Me.dtpVoucherDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpVoucherDate.Size = New System.Drawing.Size(20, 20)
        Me.dtpVoucherDate.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Account No"
        '
        'txtAcNo
        '
        Me.txtAcNo.Location = New System.Drawing.Point(100, 67)
        Me.txtAcNo.Name = "txtAcNo"
        Me.txtAcNo.Size = New System.Drawing.Size(90, 20)
        Me.txtAcNo.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(210, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "A/c Date"
        '
        'txtAcDate
        '
        Me.txtAcDate.Location = New System.Drawing.Point(265, 67)
        Me.txtAcDate.Name = "txtAcDate"
        Me.txtAcDate.ReadOnly = True
        Me.txtAcDate.Size = New System.Drawing.Size(90, 20)
        Me.txtAcDate.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(370, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Amount Lent"
        '
        'txtMoneyPaid
        '
        Me.txtMoneyPaid.Location = New System.Drawing.Point(450, 67)
        Me.txtMoneyPaid.Name = "txtMoneyPaid"
        Me.txtMoneyPaid.ReadOnly = True
        Me.txtMoneyPaid.Size = New System.Drawing.Size(100, 20)
        Me.txtMoneyPaid.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 97)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "From Party"
        '
        'txtFromCode
        '
        Me.txtFromCode.Location = New System.Drawing.Point(100, 94)
        Me.txtFromCode.Name = "txtFromCode"
        Me.txtFromCode.ReadOnly = True
        Me.txtFromCode.Size = New System.Drawing.Size(90, 20)
        Me.txtFromCode.TabIndex = 13
        '
        'txtFromName
        '
        Me.txtFromName.Location = New System.Drawing.Point(195, 94)
        Me.txtFromName.Name = "txtFromName"
        Me.txtFromName.ReadOnly = True
        Me.txtFromName.Size = New System.Drawing.Size(355, 20)
        Me.txtFromName.TabIndex = 14
        '
        'ItemGrid
        '
        Me.ItemGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colItmCode, Me.colItmName, Me.colMetal, Me.colPcs, Me.colWeight, Me.colPurity, Me.colFine, Me.colRate, Me.colRatePer, Me.colRemark})
        Me.ItemGrid.Location = New System.Drawing.Point(10, 125)
        Me.ItemGrid.Name = "ItemGrid"
        Me.ItemGrid.AllowUserToAddRows = False
        Me.ItemGrid.ReadOnly = True
        Me.ItemGrid.Size = New System.Drawing.Size(838, 200)
        Me.ItemGrid.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(250, 335)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Total"
        '
        'txtTotPcs
        '
        Me.txtTotPcs.Location = New System.Drawing.Point(395, 332)
        Me.txtTotPcs.Name = "txtTotPcs"
        Me.txtTotPcs.ReadOnly = True
        Me.txtTotPcs.Size = New System.Drawing.Size(50, 20)
        Me.txtTotPcs.TabIndex = 17
        '
        'txtTotWeight
        '
        Me.txtTotWeight.Location = New System.Drawing.Point(450, 332)
        Me.txtTotWeight.Name = "txtTotWeight"
        Me.txtTotWeight.ReadOnly = True
        Me.txtTotWeight.Size = New System.Drawing.Size(75, 20)
        Me.txtTotWeight.TabIndex = 18
        '
        'txtTotFine
        '
        Me.txtTotFine.Location = New System.Drawing.Point(530, 332)
        Me.txtTotFine.Name = "txtTotFine"
        Me.txtTotFine.ReadOnly = True
        Me.txtTotFine.Size = New System.Drawing.Size(75, 20)
        Me.txtTotFine.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 368)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 13)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Transfer To"
        '
        'txtToCode
        '
        Me.txtToCode.Location = New System.Drawing.Point(100, 365)
        Me.txtToCode.Name = "txtToCode"
        Me.txtToCode.Size = New System.Drawing.Size(90, 20)
        Me.txtToCode.TabIndex = 21
        '
        'txtToName
        '
        Me.txtToName.Location = New System.Drawing.Point(195, 365)
        Me.txtToName.Name = "txtToName"
        Me.txtToName.ReadOnly = True
        Me.txtToName.Size = New System.Drawing.Size(355, 20)
        Me.txtToName.TabIndex = 22
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 398)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 13)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Amount"
        '
        'txtAmount
        '
        Me.txtAmount.Location = New System.Drawing.Point(100, 395)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(100, 20)
        Me.txtAmount.TabIndex = 24
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(215, 398)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 13)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Received By"
        '
        'cmbCB
        '
        Me.cmbCB.Location = New System.Drawing.Point(290, 395)
        Me.cmbCB.Name = "cmbCB"
        Me.cmbCB.Items.AddRange(New Object() {"Cash", "Bank"})
        Me.cmbCB.Size = New System.Drawing.Size(80, 21)
        Me.cmbCB.TabIndex = 26
        '
        'GrpBank
        '
        Me.GrpBank.Controls.Add(Me.Label11)
        Me.GrpBank.Controls.Add(Me.cboBankName)
        Me.GrpBank.Controls.Add(Me.Label12)
        Me.GrpBank.Controls.Add(Me.txtChqNo)
        Me.GrpBank.Location = New System.Drawing.Point(380, 385)
        Me.GrpBank.Name = "GrpBank"
        Me.GrpBank.Visible = False
        Me.GrpBank.Size = New System.Drawing.Size(400, 48)
        Me.GrpBank.TabIndex = 27
        Me.GrpBank.Text = ""
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(32, 13)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "Bank"
        '
        'cboBankName
        '
        Me.cboBankName.Location = New System.Drawing.Point(45, 16)
        Me.cboBankName.Name = "cboBankName"
        Me.cboBankName.Size = New System.Drawing.Size(180, 21)
        Me.cboBankName.TabIndex = 29
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(235, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 13)
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "Chq No"
        '
        'txtChqNo
        '
        Me.txtChqNo.Location = New System.Drawing.Point(290, 16)
        Me.txtChqNo.Name = "txtChqNo"
        Me.txtChqNo.Size = New System.Drawing.Size(100, 20)
        Me.txtChqNo.TabIndex = 31
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 448)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 13)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Remark"
        '
        'txtRemark
        '
        Me.txtRemark.Location = New System.Drawing.Point(100, 445)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(490, 20)
        Me.txtRemark.TabIndex = 33
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(100, 490)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(80, 28)
        Me.cmdAdd.TabIndex = 34
        Me.cmdAdd.Text = "&Add"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(190, 490)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(80, 28)
        Me.cmdSave.TabIndex = 35
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Location = New System.Drawing.Point(280, 490)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(80, 28)
        Me.cmdEdit.TabIndex = 36
        Me.cmdEdit.Text = "&Edit"
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.Location = New System.Drawing.Point(370, 490)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(80, 28)
        Me.cmdExit.TabIndex = 37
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
        Me.colItmName.Width = 150
        '
        'colMetal
        '
        Me.colMetal.HeaderText = "Metal"
        Me.colMetal.Name = "colMetal"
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
        Me.colFine.Width = 75
        '
        'colRate
        '
        Me.colRate.HeaderText = "Rate"
        Me.colRate.Name = "colRate"
        Me.colRate.Width = 70
        '
        'colRatePer
        '
        Me.colRatePer.HeaderText = "Per"
        Me.colRatePer.Name = "colRatePer"
        Me.colRatePer.Width = 50
        '
        'colRemark
        '
        Me.colRemark.HeaderText = "Description"
        Me.colRemark.Name = "colRemark"
        Me.colRemark.Width = 150
        '
        'trnGirviTfr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(868, 538)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "trnGirviTfr"
        Me.Text = "Girvi Transfer"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ItemGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBank.ResumeLayout(False)
        Me.GrpBank.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents HeaderText As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblVchrNo As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtVoucherDate As System.Windows.Forms.TextBox
    Friend WithEvents dtpVoucherDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAcNo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtAcDate As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtMoneyPaid As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFromCode As System.Windows.Forms.TextBox
    Friend WithEvents txtFromName As System.Windows.Forms.TextBox
    Friend WithEvents ItemGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTotPcs As System.Windows.Forms.TextBox
    Friend WithEvents txtTotWeight As System.Windows.Forms.TextBox
    Friend WithEvents txtTotFine As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtToCode As System.Windows.Forms.TextBox
    Friend WithEvents txtToName As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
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
    Friend WithEvents colRatePer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRemark As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
