Partial Class trnKachhiPurchaseWS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DeleGridSmall = New JalriVia.DGVControl()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeleteGrid = New JalriVia.DGVControl()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtClearSilver = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtCashDep = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtLessSilver = New System.Windows.Forms.TextBox()
        Me.txtFinalTotal = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtLessLabour = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvRecd = New JalriVia.DGVControl()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtOldInvNo = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtTotalSilverToAdjust = New System.Windows.Forms.TextBox()
        Me.txtLabourAmt = New System.Windows.Forms.TextBox()
        Me.txtSilverWtforLabour = New System.Windows.Forms.TextBox()
        Me.chkAdjustLabour = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtOldAmount = New System.Windows.Forms.TextBox()
        Me.txtOldLabour = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtOldFineSilver = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtNetLabour = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtTotalAmt = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSilverRate = New System.Windows.Forms.TextBox()
        Me.txtTotalFineSilver = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtFineSilverRecd = New System.Windows.Forms.TextBox()
        Me.txtFineSilverToRec = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtMakingCharge = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.HeaderText = New System.Windows.Forms.Label()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtRefNo = New System.Windows.Forms.TextBox()
        Me.dgvPurchase = New JalriVia.DGVControl()
        Me.txtCsCode = New System.Windows.Forms.TextBox()
        Me.txtCsName = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtVoucherDate = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtCsPhone = New System.Windows.Forms.TextBox()
        Me.txtCsPin = New System.Windows.Forms.TextBox()
        Me.txtCsCity = New System.Windows.Forms.TextBox()
        Me.txtCsAddress = New System.Windows.Forms.TextBox()
        Me.dtpVoucherDate = New System.Windows.Forms.DateTimePicker()
        Me.lblVchrDt = New System.Windows.Forms.Label()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.cmdTop = New System.Windows.Forms.Button()
        Me.cmdPrevious = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdBottom = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.DeleGridSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DeleteGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvRecd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvPurchase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.DeleGridSmall)
        Me.Panel1.Controls.Add(Me.DeleteGrid)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.dgvRecd)
        Me.Panel1.Controls.Add(Me.cmdExit)
        Me.Panel1.Controls.Add(Me.cmdAdd)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.cmdSave)
        Me.Panel1.Controls.Add(Me.cmdDelete)
        Me.Panel1.Controls.Add(Me.cmdEdit)
        Me.Panel1.Controls.Add(Me.cmdTop)
        Me.Panel1.Controls.Add(Me.cmdPrevious)
        Me.Panel1.Controls.Add(Me.cmdNext)
        Me.Panel1.Controls.Add(Me.cmdBottom)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.txtRemark)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtRefNo)
        Me.Panel1.Controls.Add(Me.dgvPurchase)
        Me.Panel1.Controls.Add(Me.txtCsCode)
        Me.Panel1.Controls.Add(Me.txtCsName)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.txtVoucherDate)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.txtCsPhone)
        Me.Panel1.Controls.Add(Me.txtCsPin)
        Me.Panel1.Controls.Add(Me.txtCsCity)
        Me.Panel1.Controls.Add(Me.txtCsAddress)
        Me.Panel1.Controls.Add(Me.dtpVoucherDate)
        Me.Panel1.Controls.Add(Me.lblVchrDt)
        Me.Panel1.Location = New System.Drawing.Point(2, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1022, 615)
        Me.Panel1.TabIndex = 551
        '
        'DeleGridSmall
        '
        Me.DeleGridSmall.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DeleGridSmall.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DeleGridSmall.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26, Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28})
        Me.DeleGridSmall.Location = New System.Drawing.Point(113, 530)
        Me.DeleGridSmall.Name = "DeleGridSmall"
        Me.DeleGridSmall.Size = New System.Drawing.Size(70, 66)
        Me.DeleGridSmall.TabIndex = 650
        Me.DeleGridSmall.Visible = False
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "Item Name"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.Width = 200
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "Pcs"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.Width = 50
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "Weight"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.Width = 80
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "Tunch"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.Width = 60
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "Badla"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.Width = 70
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "Fine Metal Wt"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.Width = 80
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.HeaderText = "Code"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.HeaderText = "BatchID"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.HeaderText = "Pcs"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.HeaderText = "Wt"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.HeaderText = "Column10"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.Width = 5
        '
        'DeleteGrid
        '
        Me.DeleteGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DeleteGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DeleteGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewComboBoxColumn1, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17})
        Me.DeleteGrid.Location = New System.Drawing.Point(16, 530)
        Me.DeleteGrid.Name = "DeleteGrid"
        Me.DeleteGrid.Size = New System.Drawing.Size(86, 68)
        Me.DeleteGrid.TabIndex = 649
        Me.DeleteGrid.Visible = False
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Item Name"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 200
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Weight"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 80
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Pcs"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 80
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Packing Wt"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 80
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Gross Wt"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Tunch"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Width = 70
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Wastage"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Width = 70
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "Fine Metal Wt"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Width = 80
        '
        'DataGridViewTextBoxColumn15
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn15.HeaderText = "Labour"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Width = 70
        '
        'DataGridViewComboBoxColumn1
        '
        Me.DataGridViewComboBoxColumn1.HeaderText = "Per"
        Me.DataGridViewComboBoxColumn1.Items.AddRange(New Object() {"PCS", "Total", "GM"})
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        Me.DataGridViewComboBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewComboBoxColumn1.Width = 80
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "ICode"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Visible = False
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "Column10"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.Width = 5
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.txtClearSilver)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.txtCashDep)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.txtLessSilver)
        Me.GroupBox2.Controls.Add(Me.txtFinalTotal)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.txtLessLabour)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Location = New System.Drawing.Point(426, 383)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(218, 162)
        Me.GroupBox2.TabIndex = 648
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Final Balances"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(36, 82)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(98, 13)
        Me.Label16.TabIndex = 556
        Me.Label16.Text = "Less Fine Silver Wt"
        '
        'txtClearSilver
        '
        Me.txtClearSilver.BackColor = System.Drawing.Color.White
        Me.txtClearSilver.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClearSilver.Location = New System.Drawing.Point(36, 98)
        Me.txtClearSilver.Name = "txtClearSilver"
        Me.txtClearSilver.ReadOnly = True
        Me.txtClearSilver.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtClearSilver.Size = New System.Drawing.Size(84, 21)
        Me.txtClearSilver.TabIndex = 553
        Me.txtClearSilver.Text = "0"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(36, 43)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(79, 13)
        Me.Label19.TabIndex = 550
        Me.Label19.Text = "Less Silver Amt"
        '
        'txtCashDep
        '
        Me.txtCashDep.BackColor = System.Drawing.Color.White
        Me.txtCashDep.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCashDep.Location = New System.Drawing.Point(127, 19)
        Me.txtCashDep.Name = "txtCashDep"
        Me.txtCashDep.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCashDep.Size = New System.Drawing.Size(84, 21)
        Me.txtCashDep.TabIndex = 543
        Me.txtCashDep.Text = "0"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 19)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 13)
        Me.Label17.TabIndex = 544
        Me.Label17.Text = "Cash Deposit"
        '
        'txtLessSilver
        '
        Me.txtLessSilver.BackColor = System.Drawing.Color.White
        Me.txtLessSilver.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLessSilver.Location = New System.Drawing.Point(36, 59)
        Me.txtLessSilver.Name = "txtLessSilver"
        Me.txtLessSilver.ReadOnly = True
        Me.txtLessSilver.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtLessSilver.Size = New System.Drawing.Size(84, 21)
        Me.txtLessSilver.TabIndex = 549
        Me.txtLessSilver.Text = "0"
        '
        'txtFinalTotal
        '
        Me.txtFinalTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFinalTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFinalTotal.Location = New System.Drawing.Point(127, 130)
        Me.txtFinalTotal.Name = "txtFinalTotal"
        Me.txtFinalTotal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtFinalTotal.Size = New System.Drawing.Size(84, 21)
        Me.txtFinalTotal.TabIndex = 545
        Me.txtFinalTotal.Text = "0"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(6, 130)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(84, 13)
        Me.Label18.TabIndex = 546
        Me.Label18.Text = "Final Balance"
        '
        'txtLessLabour
        '
        Me.txtLessLabour.BackColor = System.Drawing.Color.White
        Me.txtLessLabour.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLessLabour.Location = New System.Drawing.Point(127, 59)
        Me.txtLessLabour.Name = "txtLessLabour"
        Me.txtLessLabour.ReadOnly = True
        Me.txtLessLabour.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtLessLabour.Size = New System.Drawing.Size(84, 21)
        Me.txtLessLabour.TabIndex = 547
        Me.txtLessLabour.Text = "0"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(127, 43)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 13)
        Me.Label20.TabIndex = 548
        Me.Label20.Text = "Less Labour"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(12, 236)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 15)
        Me.Label2.TabIndex = 647
        Me.Label2.Text = "Silver Given"
        '
        'dgvRecd
        '
        Me.dgvRecd.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvRecd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRecd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn6, Me.Column4, Me.DataGridViewTextBoxColumn7, Me.Column7, Me.DataGridViewTextBoxColumn1, Me.Column8, Me.Column17, Me.DataGridViewTextBoxColumn10})
        Me.dgvRecd.Location = New System.Drawing.Point(11, 254)
        Me.dgvRecd.Name = "dgvRecd"
        Me.dgvRecd.Size = New System.Drawing.Size(633, 120)
        Me.dgvRecd.TabIndex = 646
        '
        'Column6
        '
        Me.Column6.HeaderText = "Item Name"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 200
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Pcs"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 50
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Weight"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 80
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Tunch"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 60
        '
        'Column4
        '
        Me.Column4.HeaderText = "Badla"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 70
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Fine Metal Wt"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 80
        '
        'Column7
        '
        Me.Column7.HeaderText = "Code"
        Me.Column7.Name = "Column7"
        Me.Column7.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "BatchID"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'Column8
        '
        Me.Column8.HeaderText = "Pcs"
        Me.Column8.Name = "Column8"
        Me.Column8.Visible = False
        '
        'Column17
        '
        Me.Column17.HeaderText = "Wt"
        Me.Column17.Name = "Column17"
        Me.Column17.Visible = False
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Column10"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Width = 5
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtOldInvNo)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtTotalSilverToAdjust)
        Me.GroupBox1.Controls.Add(Me.txtLabourAmt)
        Me.GroupBox1.Controls.Add(Me.txtSilverWtforLabour)
        Me.GroupBox1.Controls.Add(Me.chkAdjustLabour)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.txtOldAmount)
        Me.GroupBox1.Controls.Add(Me.txtOldLabour)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtOldFineSilver)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtNetLabour)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtTotalAmt)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtSilverRate)
        Me.GroupBox1.Controls.Add(Me.txtTotalFineSilver)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtFineSilverRecd)
        Me.GroupBox1.Controls.Add(Me.txtFineSilverToRec)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtMakingCharge)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(665, 254)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(348, 291)
        Me.GroupBox1.TabIndex = 606
        Me.GroupBox1.TabStop = False
        '
        'txtOldInvNo
        '
        Me.txtOldInvNo.Location = New System.Drawing.Point(244, 155)
        Me.txtOldInvNo.Name = "txtOldInvNo"
        Me.txtOldInvNo.Size = New System.Drawing.Size(100, 20)
        Me.txtOldInvNo.TabIndex = 601
        Me.txtOldInvNo.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(285, 215)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(31, 15)
        Me.Label15.TabIndex = 599
        Me.Label15.Text = "Kgs"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(117, 196)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(165, 15)
        Me.Label13.TabIndex = 598
        Me.Label13.Text = "Money Receive for Silver"
        '
        'txtTotalSilverToAdjust
        '
        Me.txtTotalSilverToAdjust.BackColor = System.Drawing.Color.Khaki
        Me.txtTotalSilverToAdjust.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalSilverToAdjust.Location = New System.Drawing.Point(185, 213)
        Me.txtTotalSilverToAdjust.Name = "txtTotalSilverToAdjust"
        Me.txtTotalSilverToAdjust.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTotalSilverToAdjust.Size = New System.Drawing.Size(97, 21)
        Me.txtTotalSilverToAdjust.TabIndex = 597
        Me.txtTotalSilverToAdjust.Text = "0"
        '
        'txtLabourAmt
        '
        Me.txtLabourAmt.BackColor = System.Drawing.Color.White
        Me.txtLabourAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLabourAmt.Location = New System.Drawing.Point(198, 89)
        Me.txtLabourAmt.Name = "txtLabourAmt"
        Me.txtLabourAmt.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtLabourAmt.Size = New System.Drawing.Size(84, 21)
        Me.txtLabourAmt.TabIndex = 595
        Me.txtLabourAmt.Text = "0"
        Me.txtLabourAmt.Visible = False
        '
        'txtSilverWtforLabour
        '
        Me.txtSilverWtforLabour.BackColor = System.Drawing.Color.White
        Me.txtSilverWtforLabour.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSilverWtforLabour.Location = New System.Drawing.Point(101, 89)
        Me.txtSilverWtforLabour.Name = "txtSilverWtforLabour"
        Me.txtSilverWtforLabour.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSilverWtforLabour.Size = New System.Drawing.Size(84, 21)
        Me.txtSilverWtforLabour.TabIndex = 594
        Me.txtSilverWtforLabour.Text = "0"
        Me.txtSilverWtforLabour.Visible = False
        '
        'chkAdjustLabour
        '
        Me.chkAdjustLabour.Location = New System.Drawing.Point(198, 42)
        Me.chkAdjustLabour.Name = "chkAdjustLabour"
        Me.chkAdjustLabour.Size = New System.Drawing.Size(138, 36)
        Me.chkAdjustLabour.TabIndex = 549
        Me.chkAdjustLabour.Text = "Convert Labour to Fine Silver"
        Me.chkAdjustLabour.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(242, 114)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(104, 13)
        Me.Label23.TabIndex = 548
        Me.Label23.Text = "Old Amount Balance"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(97, 114)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(101, 13)
        Me.Label22.TabIndex = 546
        Me.Label22.Text = "Old Labour Charges"
        '
        'txtOldAmount
        '
        Me.txtOldAmount.BackColor = System.Drawing.Color.White
        Me.txtOldAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOldAmount.Location = New System.Drawing.Point(245, 130)
        Me.txtOldAmount.Name = "txtOldAmount"
        Me.txtOldAmount.ReadOnly = True
        Me.txtOldAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtOldAmount.Size = New System.Drawing.Size(97, 21)
        Me.txtOldAmount.TabIndex = 547
        Me.txtOldAmount.Text = "0"
        '
        'txtOldLabour
        '
        Me.txtOldLabour.BackColor = System.Drawing.Color.White
        Me.txtOldLabour.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOldLabour.Location = New System.Drawing.Point(100, 130)
        Me.txtOldLabour.Name = "txtOldLabour"
        Me.txtOldLabour.ReadOnly = True
        Me.txtOldLabour.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtOldLabour.Size = New System.Drawing.Size(84, 21)
        Me.txtOldLabour.TabIndex = 545
        Me.txtOldLabour.Text = "0"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 114)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(75, 13)
        Me.Label21.TabIndex = 544
        Me.Label21.Text = "Old Fine Silver"
        '
        'txtOldFineSilver
        '
        Me.txtOldFineSilver.BackColor = System.Drawing.Color.White
        Me.txtOldFineSilver.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOldFineSilver.Location = New System.Drawing.Point(6, 130)
        Me.txtOldFineSilver.Name = "txtOldFineSilver"
        Me.txtOldFineSilver.ReadOnly = True
        Me.txtOldFineSilver.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtOldFineSilver.Size = New System.Drawing.Size(84, 21)
        Me.txtOldFineSilver.TabIndex = 543
        Me.txtOldFineSilver.Text = "0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(99, 156)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(67, 13)
        Me.Label12.TabIndex = 538
        Me.Label12.Text = "Total Labour"
        '
        'txtNetLabour
        '
        Me.txtNetLabour.BackColor = System.Drawing.Color.White
        Me.txtNetLabour.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNetLabour.Location = New System.Drawing.Point(101, 172)
        Me.txtNetLabour.Name = "txtNetLabour"
        Me.txtNetLabour.ReadOnly = True
        Me.txtNetLabour.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNetLabour.Size = New System.Drawing.Size(84, 21)
        Me.txtNetLabour.TabIndex = 536
        Me.txtNetLabour.Text = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(199, 237)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(82, 13)
        Me.Label14.TabIndex = 540
        Me.Label14.Text = "Total Amount"
        '
        'txtTotalAmt
        '
        Me.txtTotalAmt.BackColor = System.Drawing.Color.White
        Me.txtTotalAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalAmt.Location = New System.Drawing.Point(185, 253)
        Me.txtTotalAmt.Name = "txtTotalAmt"
        Me.txtTotalAmt.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTotalAmt.Size = New System.Drawing.Size(97, 21)
        Me.txtTotalAmt.TabIndex = 539
        Me.txtTotalAmt.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 197)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 533
        Me.Label3.Text = "Silver Rate"
        '
        'txtSilverRate
        '
        Me.txtSilverRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSilverRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSilverRate.Location = New System.Drawing.Point(6, 214)
        Me.txtSilverRate.Name = "txtSilverRate"
        Me.txtSilverRate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSilverRate.Size = New System.Drawing.Size(84, 21)
        Me.txtSilverRate.TabIndex = 532
        Me.txtSilverRate.Text = "0"
        '
        'txtTotalFineSilver
        '
        Me.txtTotalFineSilver.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotalFineSilver.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalFineSilver.Location = New System.Drawing.Point(6, 172)
        Me.txtTotalFineSilver.Name = "txtTotalFineSilver"
        Me.txtTotalFineSilver.ReadOnly = True
        Me.txtTotalFineSilver.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTotalFineSilver.Size = New System.Drawing.Size(84, 21)
        Me.txtTotalFineSilver.TabIndex = 530
        Me.txtTotalFineSilver.Text = "0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 155)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 529
        Me.Label11.Text = "Total Silver"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 73)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 528
        Me.Label5.Text = "Received"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 527
        Me.Label4.Text = "To Pay"
        '
        'txtFineSilverRecd
        '
        Me.txtFineSilverRecd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFineSilverRecd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFineSilverRecd.Location = New System.Drawing.Point(6, 89)
        Me.txtFineSilverRecd.Name = "txtFineSilverRecd"
        Me.txtFineSilverRecd.ReadOnly = True
        Me.txtFineSilverRecd.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtFineSilverRecd.Size = New System.Drawing.Size(84, 21)
        Me.txtFineSilverRecd.TabIndex = 525
        Me.txtFineSilverRecd.Text = "0"
        '
        'txtFineSilverToRec
        '
        Me.txtFineSilverToRec.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFineSilverToRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFineSilverToRec.Location = New System.Drawing.Point(6, 48)
        Me.txtFineSilverToRec.Name = "txtFineSilverToRec"
        Me.txtFineSilverToRec.ReadOnly = True
        Me.txtFineSilverToRec.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtFineSilverToRec.Size = New System.Drawing.Size(84, 21)
        Me.txtFineSilverToRec.TabIndex = 9
        Me.txtFineSilverToRec.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 15)
        Me.Label8.TabIndex = 308
        Me.Label8.Text = "Fine Silver"
        '
        'txtMakingCharge
        '
        Me.txtMakingCharge.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMakingCharge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMakingCharge.Location = New System.Drawing.Point(100, 48)
        Me.txtMakingCharge.Name = "txtMakingCharge"
        Me.txtMakingCharge.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMakingCharge.Size = New System.Drawing.Size(84, 21)
        Me.txtMakingCharge.TabIndex = 10
        Me.txtMakingCharge.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(98, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 15)
        Me.Label1.TabIndex = 524
        Me.Label1.Text = "Labour Charges"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Green
        Me.Label10.Location = New System.Drawing.Point(12, 77)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(111, 15)
        Me.Label10.TabIndex = 597
        Me.Label10.Text = "Article Purchase"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Purple
        Me.Panel2.Controls.Add(Me.HeaderText)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1020, 26)
        Me.Panel2.TabIndex = 596
        '
        'HeaderText
        '
        Me.HeaderText.AutoSize = True
        Me.HeaderText.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderText.ForeColor = System.Drawing.Color.White
        Me.HeaderText.Location = New System.Drawing.Point(403, 2)
        Me.HeaderText.Name = "HeaderText"
        Me.HeaderText.Size = New System.Drawing.Size(213, 22)
        Me.HeaderText.TabIndex = 28
        Me.HeaderText.Text = "Silver Purchase (Kachhi)"
        '
        'txtRemark
        '
        Me.txtRemark.Location = New System.Drawing.Point(15, 400)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(253, 20)
        Me.txtRemark.TabIndex = 585
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 378)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 15)
        Me.Label9.TabIndex = 584
        Me.Label9.Text = "Remark"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(9, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 15)
        Me.Label6.TabIndex = 557
        Me.Label6.Text = "Ref No"
        '
        'txtRefNo
        '
        Me.txtRefNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRefNo.Location = New System.Drawing.Point(80, 29)
        Me.txtRefNo.Name = "txtRefNo"
        Me.txtRefNo.Size = New System.Drawing.Size(85, 21)
        Me.txtRefNo.TabIndex = 0
        '
        'dgvPurchase
        '
        Me.dgvPurchase.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvPurchase.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPurchase.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column3, Me.Column14, Me.Column5, Me.Column11, Me.Column13, Me.Column2, Me.Column12, Me.Column10, Me.Column15, Me.Column16, Me.Column9})
        Me.dgvPurchase.Location = New System.Drawing.Point(11, 94)
        Me.dgvPurchase.Name = "dgvPurchase"
        Me.dgvPurchase.Size = New System.Drawing.Size(1003, 140)
        Me.dgvPurchase.TabIndex = 5
        '
        'txtCsCode
        '
        Me.txtCsCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCsCode.Location = New System.Drawing.Point(447, 29)
        Me.txtCsCode.Name = "txtCsCode"
        Me.txtCsCode.Size = New System.Drawing.Size(71, 20)
        Me.txtCsCode.TabIndex = 3
        '
        'txtCsName
        '
        Me.txtCsName.BackColor = System.Drawing.Color.White
        Me.txtCsName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCsName.Location = New System.Drawing.Point(520, 29)
        Me.txtCsName.Name = "txtCsName"
        Me.txtCsName.ReadOnly = True
        Me.txtCsName.Size = New System.Drawing.Size(228, 20)
        Me.txtCsName.TabIndex = 4
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(367, 51)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(48, 15)
        Me.Label40.TabIndex = 309
        Me.Label40.Text = "Phone"
        '
        'txtVoucherDate
        '
        Me.txtVoucherDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVoucherDate.Location = New System.Drawing.Point(80, 52)
        Me.txtVoucherDate.Name = "txtVoucherDate"
        Me.txtVoucherDate.Size = New System.Drawing.Size(83, 21)
        Me.txtVoucherDate.TabIndex = 2
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(366, 29)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(45, 15)
        Me.Label36.TabIndex = 306
        Me.Label36.Text = "Name"
        '
        'txtCsPhone
        '
        Me.txtCsPhone.BackColor = System.Drawing.Color.White
        Me.txtCsPhone.Location = New System.Drawing.Point(447, 51)
        Me.txtCsPhone.Name = "txtCsPhone"
        Me.txtCsPhone.ReadOnly = True
        Me.txtCsPhone.Size = New System.Drawing.Size(301, 20)
        Me.txtCsPhone.TabIndex = 8
        '
        'txtCsPin
        '
        Me.txtCsPin.BackColor = System.Drawing.Color.White
        Me.txtCsPin.Location = New System.Drawing.Point(898, 51)
        Me.txtCsPin.Name = "txtCsPin"
        Me.txtCsPin.ReadOnly = True
        Me.txtCsPin.Size = New System.Drawing.Size(98, 20)
        Me.txtCsPin.TabIndex = 7
        '
        'txtCsCity
        '
        Me.txtCsCity.BackColor = System.Drawing.Color.White
        Me.txtCsCity.Location = New System.Drawing.Point(751, 51)
        Me.txtCsCity.Name = "txtCsCity"
        Me.txtCsCity.ReadOnly = True
        Me.txtCsCity.Size = New System.Drawing.Size(146, 20)
        Me.txtCsCity.TabIndex = 6
        '
        'txtCsAddress
        '
        Me.txtCsAddress.BackColor = System.Drawing.Color.White
        Me.txtCsAddress.Location = New System.Drawing.Point(751, 29)
        Me.txtCsAddress.Name = "txtCsAddress"
        Me.txtCsAddress.ReadOnly = True
        Me.txtCsAddress.Size = New System.Drawing.Size(245, 20)
        Me.txtCsAddress.TabIndex = 5
        '
        'dtpVoucherDate
        '
        Me.dtpVoucherDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpVoucherDate.Location = New System.Drawing.Point(163, 52)
        Me.dtpVoucherDate.Name = "dtpVoucherDate"
        Me.dtpVoucherDate.Size = New System.Drawing.Size(20, 21)
        Me.dtpVoucherDate.TabIndex = 2
        '
        'lblVchrDt
        '
        Me.lblVchrDt.AutoSize = True
        Me.lblVchrDt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVchrDt.Location = New System.Drawing.Point(10, 52)
        Me.lblVchrDt.Name = "lblVchrDt"
        Me.lblVchrDt.Size = New System.Drawing.Size(37, 15)
        Me.lblVchrDt.TabIndex = 298
        Me.lblVchrDt.Text = "Date"
        '
        'Column1
        '
        Me.Column1.HeaderText = "Item Name"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 200
        '
        'Column3
        '
        Me.Column3.HeaderText = "Weight"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 80
        '
        'Column14
        '
        Me.Column14.HeaderText = "Pcs"
        Me.Column14.Name = "Column14"
        Me.Column14.Width = 80
        '
        'Column5
        '
        Me.Column5.HeaderText = "Packing Wt"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 80
        '
        'Column11
        '
        Me.Column11.HeaderText = "Gross Wt"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        '
        'Column13
        '
        Me.Column13.HeaderText = "Tunch"
        Me.Column13.Name = "Column13"
        Me.Column13.Width = 70
        '
        'Column2
        '
        Me.Column2.HeaderText = "Wastage"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 70
        '
        'Column12
        '
        Me.Column12.HeaderText = "Fine Metal Wt"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Width = 80
        '
        'Column10
        '
        Me.Column10.HeaderText = "Rate"
        Me.Column10.Name = "Column10"
        '
        'Column15
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column15.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column15.HeaderText = "Labour"
        Me.Column15.Name = "Column15"
        Me.Column15.Width = 70
        '
        'Column16
        '
        Me.Column16.HeaderText = "Per"
        Me.Column16.Items.AddRange(New Object() {"PCS", "Total", "KG"})
        Me.Column16.Name = "Column16"
        Me.Column16.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column16.Width = 80
        '
        'Column9
        '
        Me.Column9.HeaderText = "ICode"
        Me.Column9.Name = "Column9"
        Me.Column9.Visible = False
        '
        'cmdExit
        '
        Me.cmdExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Image = My.Resources.Resources._Exit
        Me.cmdExit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdExit.Location = New System.Drawing.Point(721, 566)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(55, 43)
        Me.cmdExit.TabIndex = 644
        Me.cmdExit.Text = "E&xit"
        Me.cmdExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'cmdAdd
        '
        Me.cmdAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.Image = My.Resources.Resources.Add
        Me.cmdAdd.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdAdd.Location = New System.Drawing.Point(289, 566)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(55, 43)
        Me.cmdAdd.TabIndex = 645
        Me.cmdAdd.Text = "&New"
        Me.cmdAdd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Image = My.Resources.Resources._004_save
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdSave.Location = New System.Drawing.Point(343, 566)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(55, 43)
        Me.cmdSave.TabIndex = 637
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        Me.cmdDelete.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdDelete.Location = New System.Drawing.Point(451, 566)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(55, 43)
        Me.cmdDelete.TabIndex = 639
        Me.cmdDelete.Text = "&Delete"
        Me.cmdDelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.Image = My.Resources.Resources.Edit
        Me.cmdEdit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdEdit.Location = New System.Drawing.Point(397, 566)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(55, 43)
        Me.cmdEdit.TabIndex = 638
        Me.cmdEdit.Text = "&Modify"
        Me.cmdEdit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'cmdTop
        '
        Me.cmdTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTop.Image = My.Resources.Resources.Top
        Me.cmdTop.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdTop.Location = New System.Drawing.Point(505, 566)
        Me.cmdTop.Name = "cmdTop"
        Me.cmdTop.Size = New System.Drawing.Size(55, 43)
        Me.cmdTop.TabIndex = 640
        Me.cmdTop.Text = "Top"
        Me.cmdTop.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdTop.UseVisualStyleBackColor = True
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrevious.Image = My.Resources.Resources.Previous
        Me.cmdPrevious.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdPrevious.Location = New System.Drawing.Point(559, 566)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(55, 43)
        Me.cmdPrevious.TabIndex = 641
        Me.cmdPrevious.Text = "Prev"
        Me.cmdPrevious.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPrevious.UseVisualStyleBackColor = True
        '
        'cmdNext
        '
        Me.cmdNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNext.Image = My.Resources.Resources._Next
        Me.cmdNext.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdNext.Location = New System.Drawing.Point(613, 566)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(55, 43)
        Me.cmdNext.TabIndex = 642
        Me.cmdNext.Text = "Next"
        Me.cmdNext.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdBottom
        '
        Me.cmdBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBottom.Image = My.Resources.Resources.Bottom
        Me.cmdBottom.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdBottom.Location = New System.Drawing.Point(667, 566)
        Me.cmdBottom.Name = "cmdBottom"
        Me.cmdBottom.Size = New System.Drawing.Size(55, 43)
        Me.cmdBottom.TabIndex = 643
        Me.cmdBottom.Text = "Bottom"
        Me.cmdBottom.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdBottom.UseVisualStyleBackColor = True
        '
        'trnKachhiPurchaseWS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 621)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "trnKachhiPurchaseWS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WholeSaler's Purchase"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DeleGridSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DeleteGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dgvRecd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgvPurchase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
