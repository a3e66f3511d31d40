<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class utlSetupBox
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(utlSetupBox))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtBackupPath = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmbState = New System.Windows.Forms.ComboBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Sale = New System.Windows.Forms.TabPage()
        Me.chkApplyWastageGoldSale = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.chkEnableBarCode = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbtNoChangeSilver = New System.Windows.Forms.RadioButton()
        Me.cmbSaleSilverdTounch = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.rbtChangeSilverRTSale = New System.Windows.Forms.RadioButton()
        Me.rbtChangeSilverWTSale = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbtNoChangeGold = New System.Windows.Forms.RadioButton()
        Me.cmbSaleGoldTounch = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.rbtChangeGoldRTSale = New System.Windows.Forms.RadioButton()
        Me.rbtChangeGoldWTSale = New System.Windows.Forms.RadioButton()
        Me.chkAllowNeg = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkSaleFormula = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkGoldTounchSale = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Purchase = New System.Windows.Forms.TabPage()
        Me.chkApplyWastageGoldPur = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmbPurcSilverdTounch = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.rbtChangeSilverRTPurc = New System.Windows.Forms.RadioButton()
        Me.rbtChangeSilverWTPurc = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cmbPurcGoldTounch = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.rbtChangeGoldRTPurc = New System.Windows.Forms.RadioButton()
        Me.rbtChangeGoldWTPurc = New System.Windows.Forms.RadioButton()
        Me.chkPurcFormula = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkGoldTounchPurc = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkGSTManualPurchase = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.General = New System.Windows.Forms.TabPage()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.txtYourMailID = New System.Windows.Forms.TextBox()
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtDisplayName = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtMailId = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtSMTP = New System.Windows.Forms.TextBox()
        Me.txtPOP = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.PrinterOptions = New System.Windows.Forms.TabPage()
        Me.txtGSTFormNo = New System.Windows.Forms.TextBox()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.txtRetailFormatNo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSaleFormatNo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumberControls = New System.Windows.Forms.TabPage()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.txtStkRec = New System.Windows.Forms.TextBox()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.txtStkIss = New System.Windows.Forms.TextBox()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.txtIncVNo = New System.Windows.Forms.TextBox()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.txtRSRNo = New System.Windows.Forms.TextBox()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.txtCrnStkNoExp = New System.Windows.Forms.TextBox()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.txtDrnStkNoExp = New System.Windows.Forms.TextBox()
        Me.txtSaleBNo = New System.Windows.Forms.TextBox()
        Me.txtManBNo = New System.Windows.Forms.TextBox()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.txtPurchasePoNo = New System.Windows.Forms.TextBox()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.txtSalePoNo = New System.Windows.Forms.TextBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.cmdPurcRefNo = New System.Windows.Forms.Button()
        Me.btnRenumJV = New System.Windows.Forms.Button()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.txtRetChlNo = New System.Windows.Forms.TextBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.txtRetBNo = New System.Windows.Forms.TextBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.txtChqBNo = New System.Windows.Forms.TextBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.txtSaleChlNo = New System.Windows.Forms.TextBox()
        Me.txtPchlrefNo = New System.Windows.Forms.TextBox()
        Me.txtExcNo = New System.Windows.Forms.TextBox()
        Me.txtOpenStkNo = New System.Windows.Forms.TextBox()
        Me.txtDrnStkNo = New System.Windows.Forms.TextBox()
        Me.txtCrnStkNo = New System.Windows.Forms.TextBox()
        Me.txtPurRefNo = New System.Windows.Forms.TextBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.txtCrnAmtNo = New System.Windows.Forms.TextBox()
        Me.txtDrnAmtNo = New System.Windows.Forms.TextBox()
        Me.txtJVNo = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtCashRNo = New System.Windows.Forms.TextBox()
        Me.txtCashPNo = New System.Windows.Forms.TextBox()
        Me.txtBankPNo = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtBankRNo = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.chkChangeGoldRTSale = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.Sale.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Purchase.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.General.SuspendLayout()
        Me.PrinterOptions.SuspendLayout()
        Me.NumberControls.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.cmdBrowse)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtBackupPath)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.cmbState)
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Location = New System.Drawing.Point(7, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(999, 603)
        Me.Panel1.TabIndex = 26
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(134, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Location = New System.Drawing.Point(2, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(994, 32)
        Me.Panel3.TabIndex = 36
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(444, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(106, 24)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "Setup Box"
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse.Location = New System.Drawing.Point(431, 61)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(35, 23)
        Me.cmdBrowse.TabIndex = 35
        Me.cmdBrowse.Text = "..."
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(26, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 15)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Backup Path"
        '
        'txtBackupPath
        '
        Me.txtBackupPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBackupPath.Location = New System.Drawing.Point(140, 64)
        Me.txtBackupPath.Name = "txtBackupPath"
        Me.txtBackupPath.Size = New System.Drawing.Size(285, 21)
        Me.txtBackupPath.TabIndex = 33
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(26, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 15)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Select State"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cmdExit)
        Me.Panel2.Controls.Add(Me.cmdEdit)
        Me.Panel2.Controls.Add(Me.cmdSave)
        Me.Panel2.Location = New System.Drawing.Point(424, 561)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(164, 36)
        Me.Panel2.TabIndex = 32
        '
        'cmdExit
        '
        Me.cmdExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdExit.Location = New System.Drawing.Point(109, 0)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(53, 35)
        Me.cmdExit.TabIndex = 4
        Me.cmdExit.Text = "E&xit"
        Me.cmdExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.Image = CType(resources.GetObject("cmdEdit.Image"), System.Drawing.Image)
        Me.cmdEdit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdEdit.Location = New System.Drawing.Point(3, 0)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(53, 35)
        Me.cmdEdit.TabIndex = 3
        Me.cmdEdit.Text = "&Edit"
        Me.cmdEdit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdSave.Location = New System.Drawing.Point(56, 0)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(53, 35)
        Me.cmdSave.TabIndex = 2
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmbState
        '
        Me.cmbState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbState.FormattingEnabled = True
        Me.cmbState.Location = New System.Drawing.Point(140, 42)
        Me.cmbState.Name = "cmbState"
        Me.cmbState.Size = New System.Drawing.Size(197, 23)
        Me.cmbState.TabIndex = 29
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Sale)
        Me.TabControl1.Controls.Add(Me.Purchase)
        Me.TabControl1.Controls.Add(Me.General)
        Me.TabControl1.Controls.Add(Me.PrinterOptions)
        Me.TabControl1.Controls.Add(Me.NumberControls)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(5, 88)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(992, 473)
        Me.TabControl1.TabIndex = 30
        '
        'Sale
        '
        Me.Sale.Controls.Add(Me.chkChangeGoldRTSale)
        Me.Sale.Controls.Add(Me.Label28)
        Me.Sale.Controls.Add(Me.chkApplyWastageGoldSale)
        Me.Sale.Controls.Add(Me.Label27)
        Me.Sale.Controls.Add(Me.chkEnableBarCode)
        Me.Sale.Controls.Add(Me.Label23)
        Me.Sale.Controls.Add(Me.GroupBox3)
        Me.Sale.Controls.Add(Me.GroupBox1)
        Me.Sale.Controls.Add(Me.chkAllowNeg)
        Me.Sale.Controls.Add(Me.Label13)
        Me.Sale.Controls.Add(Me.chkSaleFormula)
        Me.Sale.Controls.Add(Me.Label12)
        Me.Sale.Controls.Add(Me.chkGoldTounchSale)
        Me.Sale.Controls.Add(Me.Label7)
        Me.Sale.Location = New System.Drawing.Point(4, 24)
        Me.Sale.Name = "Sale"
        Me.Sale.Padding = New System.Windows.Forms.Padding(3)
        Me.Sale.Size = New System.Drawing.Size(984, 445)
        Me.Sale.TabIndex = 1
        Me.Sale.Text = "SALE INVOICE"
        Me.Sale.UseVisualStyleBackColor = True
        '
        'chkApplyWastageGoldSale
        '
        Me.chkApplyWastageGoldSale.AutoSize = True
        Me.chkApplyWastageGoldSale.Location = New System.Drawing.Point(40, 120)
        Me.chkApplyWastageGoldSale.Name = "chkApplyWastageGoldSale"
        Me.chkApplyWastageGoldSale.Size = New System.Drawing.Size(202, 19)
        Me.chkApplyWastageGoldSale.TabIndex = 17
        Me.chkApplyWastageGoldSale.Text = "Apply Wastage in Gold Sale"
        Me.chkApplyWastageGoldSale.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(10, 120)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(24, 15)
        Me.Label27.TabIndex = 16
        Me.Label27.Text = "5)."
        '
        'chkEnableBarCode
        '
        Me.chkEnableBarCode.AutoSize = True
        Me.chkEnableBarCode.Location = New System.Drawing.Point(40, 95)
        Me.chkEnableBarCode.Name = "chkEnableBarCode"
        Me.chkEnableBarCode.Size = New System.Drawing.Size(163, 19)
        Me.chkEnableBarCode.TabIndex = 13
        Me.chkEnableBarCode.Text = "Enable BarCode Sale"
        Me.chkEnableBarCode.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(10, 95)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(24, 15)
        Me.Label23.TabIndex = 12
        Me.Label23.Text = "4)."
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbtNoChangeSilver)
        Me.GroupBox3.Controls.Add(Me.cmbSaleSilverdTounch)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.rbtChangeSilverRTSale)
        Me.GroupBox3.Controls.Add(Me.rbtChangeSilverWTSale)
        Me.GroupBox3.Location = New System.Drawing.Point(679, 135)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(296, 112)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Silver"
        Me.GroupBox3.Visible = False
        '
        'rbtNoChangeSilver
        '
        Me.rbtNoChangeSilver.AutoSize = True
        Me.rbtNoChangeSilver.ForeColor = System.Drawing.Color.Red
        Me.rbtNoChangeSilver.Location = New System.Drawing.Point(6, 87)
        Me.rbtNoChangeSilver.Name = "rbtNoChangeSilver"
        Me.rbtNoChangeSilver.Size = New System.Drawing.Size(112, 19)
        Me.rbtNoChangeSilver.TabIndex = 5
        Me.rbtNoChangeSilver.TabStop = True
        Me.rbtNoChangeSilver.Text = "Don't Change"
        Me.rbtNoChangeSilver.UseVisualStyleBackColor = True
        '
        'cmbSaleSilverdTounch
        '
        Me.cmbSaleSilverdTounch.FormattingEnabled = True
        Me.cmbSaleSilverdTounch.Items.AddRange(New Object() {"KARAT", "%"})
        Me.cmbSaleSilverdTounch.Location = New System.Drawing.Point(124, 14)
        Me.cmbSaleSilverdTounch.Name = "cmbSaleSilverdTounch"
        Me.cmbSaleSilverdTounch.Size = New System.Drawing.Size(99, 23)
        Me.cmbSaleSilverdTounch.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 17)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(104, 15)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Apply Tunch in "
        '
        'rbtChangeSilverRTSale
        '
        Me.rbtChangeSilverRTSale.AutoSize = True
        Me.rbtChangeSilverRTSale.ForeColor = System.Drawing.Color.Red
        Me.rbtChangeSilverRTSale.Location = New System.Drawing.Point(6, 65)
        Me.rbtChangeSilverRTSale.Name = "rbtChangeSilverRTSale"
        Me.rbtChangeSilverRTSale.Size = New System.Drawing.Size(236, 19)
        Me.rbtChangeSilverRTSale.TabIndex = 1
        Me.rbtChangeSilverRTSale.TabStop = True
        Me.rbtChangeSilverRTSale.Text = "Change Silver RATE as per purity"
        Me.rbtChangeSilverRTSale.UseVisualStyleBackColor = True
        '
        'rbtChangeSilverWTSale
        '
        Me.rbtChangeSilverWTSale.AutoSize = True
        Me.rbtChangeSilverWTSale.ForeColor = System.Drawing.Color.Red
        Me.rbtChangeSilverWTSale.Location = New System.Drawing.Point(6, 45)
        Me.rbtChangeSilverWTSale.Name = "rbtChangeSilverWTSale"
        Me.rbtChangeSilverWTSale.Size = New System.Drawing.Size(254, 19)
        Me.rbtChangeSilverWTSale.TabIndex = 0
        Me.rbtChangeSilverWTSale.TabStop = True
        Me.rbtChangeSilverWTSale.Text = "Change Silver WEIGHT as per purity"
        Me.rbtChangeSilverWTSale.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtNoChangeGold)
        Me.GroupBox1.Controls.Add(Me.cmbSaleGoldTounch)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.rbtChangeGoldRTSale)
        Me.GroupBox1.Controls.Add(Me.rbtChangeGoldWTSale)
        Me.GroupBox1.Location = New System.Drawing.Point(281, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(296, 112)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Gold"
        Me.GroupBox1.Visible = False
        '
        'rbtNoChangeGold
        '
        Me.rbtNoChangeGold.AutoSize = True
        Me.rbtNoChangeGold.ForeColor = System.Drawing.Color.Red
        Me.rbtNoChangeGold.Location = New System.Drawing.Point(6, 87)
        Me.rbtNoChangeGold.Name = "rbtNoChangeGold"
        Me.rbtNoChangeGold.Size = New System.Drawing.Size(112, 19)
        Me.rbtNoChangeGold.TabIndex = 4
        Me.rbtNoChangeGold.TabStop = True
        Me.rbtNoChangeGold.Text = "Don't Change"
        Me.rbtNoChangeGold.UseVisualStyleBackColor = True
        '
        'cmbSaleGoldTounch
        '
        Me.cmbSaleGoldTounch.FormattingEnabled = True
        Me.cmbSaleGoldTounch.Items.AddRange(New Object() {"KARAT", "%"})
        Me.cmbSaleGoldTounch.Location = New System.Drawing.Point(124, 14)
        Me.cmbSaleGoldTounch.Name = "cmbSaleGoldTounch"
        Me.cmbSaleGoldTounch.Size = New System.Drawing.Size(99, 23)
        Me.cmbSaleGoldTounch.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(104, 15)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Apply Tunch in "
        '
        'rbtChangeGoldRTSale
        '
        Me.rbtChangeGoldRTSale.AutoSize = True
        Me.rbtChangeGoldRTSale.ForeColor = System.Drawing.Color.Red
        Me.rbtChangeGoldRTSale.Location = New System.Drawing.Point(6, 65)
        Me.rbtChangeGoldRTSale.Name = "rbtChangeGoldRTSale"
        Me.rbtChangeGoldRTSale.Size = New System.Drawing.Size(230, 19)
        Me.rbtChangeGoldRTSale.TabIndex = 1
        Me.rbtChangeGoldRTSale.TabStop = True
        Me.rbtChangeGoldRTSale.Text = "Change Gold RATE as per purity"
        Me.rbtChangeGoldRTSale.UseVisualStyleBackColor = True
        '
        'rbtChangeGoldWTSale
        '
        Me.rbtChangeGoldWTSale.AutoSize = True
        Me.rbtChangeGoldWTSale.ForeColor = System.Drawing.Color.Red
        Me.rbtChangeGoldWTSale.Location = New System.Drawing.Point(6, 45)
        Me.rbtChangeGoldWTSale.Name = "rbtChangeGoldWTSale"
        Me.rbtChangeGoldWTSale.Size = New System.Drawing.Size(248, 19)
        Me.rbtChangeGoldWTSale.TabIndex = 0
        Me.rbtChangeGoldWTSale.TabStop = True
        Me.rbtChangeGoldWTSale.Text = "Change Gold WEIGHT as per purity"
        Me.rbtChangeGoldWTSale.UseVisualStyleBackColor = True
        '
        'chkAllowNeg
        '
        Me.chkAllowNeg.AutoSize = True
        Me.chkAllowNeg.Location = New System.Drawing.Point(40, 70)
        Me.chkAllowNeg.Name = "chkAllowNeg"
        Me.chkAllowNeg.Size = New System.Drawing.Size(219, 19)
        Me.chkAllowNeg.TabIndex = 9
        Me.chkAllowNeg.Text = "Allow negetive quantity in sale"
        Me.chkAllowNeg.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 70)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 15)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "3)."
        '
        'chkSaleFormula
        '
        Me.chkSaleFormula.AutoSize = True
        Me.chkSaleFormula.Location = New System.Drawing.Point(40, 45)
        Me.chkSaleFormula.Name = "chkSaleFormula"
        Me.chkSaleFormula.Size = New System.Drawing.Size(163, 19)
        Me.chkSaleFormula.TabIndex = 7
        Me.chkSaleFormula.Text = "Apply Rates in Grams"
        Me.chkSaleFormula.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 45)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 15)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "2)."
        '
        'chkGoldTounchSale
        '
        Me.chkGoldTounchSale.AutoSize = True
        Me.chkGoldTounchSale.Location = New System.Drawing.Point(40, 20)
        Me.chkGoldTounchSale.Name = "chkGoldTounchSale"
        Me.chkGoldTounchSale.Size = New System.Drawing.Size(194, 19)
        Me.chkGoldTounchSale.TabIndex = 5
        Me.chkGoldTounchSale.Text = "Apply Tounch in Gold Sale"
        Me.chkGoldTounchSale.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 15)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "1)."
        '
        'Purchase
        '
        Me.Purchase.Controls.Add(Me.chkApplyWastageGoldPur)
        Me.Purchase.Controls.Add(Me.Label26)
        Me.Purchase.Controls.Add(Me.GroupBox2)
        Me.Purchase.Controls.Add(Me.GroupBox4)
        Me.Purchase.Controls.Add(Me.chkPurcFormula)
        Me.Purchase.Controls.Add(Me.Label11)
        Me.Purchase.Controls.Add(Me.chkGoldTounchPurc)
        Me.Purchase.Controls.Add(Me.Label5)
        Me.Purchase.Controls.Add(Me.chkGSTManualPurchase)
        Me.Purchase.Controls.Add(Me.Label3)
        Me.Purchase.Location = New System.Drawing.Point(4, 24)
        Me.Purchase.Name = "Purchase"
        Me.Purchase.Size = New System.Drawing.Size(984, 445)
        Me.Purchase.TabIndex = 2
        Me.Purchase.Text = "PURCHASE INVOICE"
        Me.Purchase.UseVisualStyleBackColor = True
        '
        'chkApplyWastageGoldPur
        '
        Me.chkApplyWastageGoldPur.AutoSize = True
        Me.chkApplyWastageGoldPur.Location = New System.Drawing.Point(40, 95)
        Me.chkApplyWastageGoldPur.Name = "chkApplyWastageGoldPur"
        Me.chkApplyWastageGoldPur.Size = New System.Drawing.Size(233, 19)
        Me.chkApplyWastageGoldPur.TabIndex = 15
        Me.chkApplyWastageGoldPur.Text = "Apply Wastage in Gold Purchase"
        Me.chkApplyWastageGoldPur.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(10, 95)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(24, 15)
        Me.Label26.TabIndex = 14
        Me.Label26.Text = "4)."
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbPurcSilverdTounch)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.rbtChangeSilverRTPurc)
        Me.GroupBox2.Controls.Add(Me.rbtChangeSilverWTPurc)
        Me.GroupBox2.Location = New System.Drawing.Point(644, 37)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(296, 112)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Silver"
        Me.GroupBox2.Visible = False
        '
        'cmbPurcSilverdTounch
        '
        Me.cmbPurcSilverdTounch.FormattingEnabled = True
        Me.cmbPurcSilverdTounch.Items.AddRange(New Object() {"KARAT", "%"})
        Me.cmbPurcSilverdTounch.Location = New System.Drawing.Point(124, 14)
        Me.cmbPurcSilverdTounch.Name = "cmbPurcSilverdTounch"
        Me.cmbPurcSilverdTounch.Size = New System.Drawing.Size(99, 23)
        Me.cmbPurcSilverdTounch.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 17)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(104, 15)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Apply Tunch in "
        '
        'rbtChangeSilverRTPurc
        '
        Me.rbtChangeSilverRTPurc.AutoSize = True
        Me.rbtChangeSilverRTPurc.ForeColor = System.Drawing.Color.Red
        Me.rbtChangeSilverRTPurc.Location = New System.Drawing.Point(6, 85)
        Me.rbtChangeSilverRTPurc.Name = "rbtChangeSilverRTPurc"
        Me.rbtChangeSilverRTPurc.Size = New System.Drawing.Size(271, 19)
        Me.rbtChangeSilverRTPurc.TabIndex = 1
        Me.rbtChangeSilverRTPurc.TabStop = True
        Me.rbtChangeSilverRTPurc.Text = "Change Silver RATE as per Gold Purity"
        Me.rbtChangeSilverRTPurc.UseVisualStyleBackColor = True
        '
        'rbtChangeSilverWTPurc
        '
        Me.rbtChangeSilverWTPurc.AutoSize = True
        Me.rbtChangeSilverWTPurc.ForeColor = System.Drawing.Color.Red
        Me.rbtChangeSilverWTPurc.Location = New System.Drawing.Point(6, 60)
        Me.rbtChangeSilverWTPurc.Name = "rbtChangeSilverWTPurc"
        Me.rbtChangeSilverWTPurc.Size = New System.Drawing.Size(289, 19)
        Me.rbtChangeSilverWTPurc.TabIndex = 0
        Me.rbtChangeSilverWTPurc.TabStop = True
        Me.rbtChangeSilverWTPurc.Text = "Change Silver WEIGHT as per Gold Purity"
        Me.rbtChangeSilverWTPurc.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmbPurcGoldTounch)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.rbtChangeGoldRTPurc)
        Me.GroupBox4.Controls.Add(Me.rbtChangeGoldWTPurc)
        Me.GroupBox4.Location = New System.Drawing.Point(643, 155)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(296, 112)
        Me.GroupBox4.TabIndex = 12
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Gold"
        Me.GroupBox4.Visible = False
        '
        'cmbPurcGoldTounch
        '
        Me.cmbPurcGoldTounch.FormattingEnabled = True
        Me.cmbPurcGoldTounch.Items.AddRange(New Object() {"KARAT", "%"})
        Me.cmbPurcGoldTounch.Location = New System.Drawing.Point(124, 14)
        Me.cmbPurcGoldTounch.Name = "cmbPurcGoldTounch"
        Me.cmbPurcGoldTounch.Size = New System.Drawing.Size(99, 23)
        Me.cmbPurcGoldTounch.TabIndex = 3
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 17)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(104, 15)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Apply Tunch in "
        '
        'rbtChangeGoldRTPurc
        '
        Me.rbtChangeGoldRTPurc.AutoSize = True
        Me.rbtChangeGoldRTPurc.ForeColor = System.Drawing.Color.Red
        Me.rbtChangeGoldRTPurc.Location = New System.Drawing.Point(6, 85)
        Me.rbtChangeGoldRTPurc.Name = "rbtChangeGoldRTPurc"
        Me.rbtChangeGoldRTPurc.Size = New System.Drawing.Size(265, 19)
        Me.rbtChangeGoldRTPurc.TabIndex = 1
        Me.rbtChangeGoldRTPurc.TabStop = True
        Me.rbtChangeGoldRTPurc.Text = "Change Gold RATE as per Gold Purity"
        Me.rbtChangeGoldRTPurc.UseVisualStyleBackColor = True
        '
        'rbtChangeGoldWTPurc
        '
        Me.rbtChangeGoldWTPurc.AutoSize = True
        Me.rbtChangeGoldWTPurc.ForeColor = System.Drawing.Color.Red
        Me.rbtChangeGoldWTPurc.Location = New System.Drawing.Point(6, 60)
        Me.rbtChangeGoldWTPurc.Name = "rbtChangeGoldWTPurc"
        Me.rbtChangeGoldWTPurc.Size = New System.Drawing.Size(283, 19)
        Me.rbtChangeGoldWTPurc.TabIndex = 0
        Me.rbtChangeGoldWTPurc.TabStop = True
        Me.rbtChangeGoldWTPurc.Text = "Change Gold WEIGHT as per Gold Purity"
        Me.rbtChangeGoldWTPurc.UseVisualStyleBackColor = True
        '
        'chkPurcFormula
        '
        Me.chkPurcFormula.AutoSize = True
        Me.chkPurcFormula.Location = New System.Drawing.Point(40, 45)
        Me.chkPurcFormula.Name = "chkPurcFormula"
        Me.chkPurcFormula.Size = New System.Drawing.Size(163, 19)
        Me.chkPurcFormula.TabIndex = 5
        Me.chkPurcFormula.Text = "Apply Rates in Grams"
        Me.chkPurcFormula.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 45)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 15)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "2)."
        '
        'chkGoldTounchPurc
        '
        Me.chkGoldTounchPurc.AutoSize = True
        Me.chkGoldTounchPurc.Location = New System.Drawing.Point(40, 70)
        Me.chkGoldTounchPurc.Name = "chkGoldTounchPurc"
        Me.chkGoldTounchPurc.Size = New System.Drawing.Size(225, 19)
        Me.chkGoldTounchPurc.TabIndex = 3
        Me.chkGoldTounchPurc.Text = "Apply Tounch in Gold Purchase"
        Me.chkGoldTounchPurc.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 15)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "3)."
        '
        'chkGSTManualPurchase
        '
        Me.chkGSTManualPurchase.AutoSize = True
        Me.chkGSTManualPurchase.Location = New System.Drawing.Point(40, 20)
        Me.chkGSTManualPurchase.Name = "chkGSTManualPurchase"
        Me.chkGSTManualPurchase.Size = New System.Drawing.Size(139, 19)
        Me.chkGSTManualPurchase.TabIndex = 1
        Me.chkGSTManualPurchase.Text = "Fill GST Manually"
        Me.chkGSTManualPurchase.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "1)."
        '
        'General
        '
        Me.General.Controls.Add(Me.LinkLabel2)
        Me.General.Controls.Add(Me.LinkLabel1)
        Me.General.Controls.Add(Me.txtAddress)
        Me.General.Controls.Add(Me.Label146)
        Me.General.Controls.Add(Me.txtYourMailID)
        Me.General.Controls.Add(Me.txtPort)
        Me.General.Controls.Add(Me.Label31)
        Me.General.Controls.Add(Me.Label22)
        Me.General.Controls.Add(Me.txtPassword)
        Me.General.Controls.Add(Me.Label21)
        Me.General.Controls.Add(Me.txtDisplayName)
        Me.General.Controls.Add(Me.Label20)
        Me.General.Controls.Add(Me.txtMailId)
        Me.General.Controls.Add(Me.Label19)
        Me.General.Controls.Add(Me.txtSMTP)
        Me.General.Controls.Add(Me.txtPOP)
        Me.General.Controls.Add(Me.Label18)
        Me.General.Location = New System.Drawing.Point(4, 24)
        Me.General.Name = "General"
        Me.General.Size = New System.Drawing.Size(984, 445)
        Me.General.TabIndex = 3
        Me.General.Text = "General"
        Me.General.UseVisualStyleBackColor = True
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.Location = New System.Drawing.Point(687, 124)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(258, 15)
        Me.LinkLabel2.TabIndex = 136
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "https://myaccount.google.com/lesssecureapps"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(687, 104)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(135, 15)
        Me.LinkLabel1.TabIndex = 135
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "https://g.co/allowaccess"
        '
        'txtAddress
        '
        Me.txtAddress.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress.Location = New System.Drawing.Point(690, 4)
        Me.txtAddress.MaxLength = 255
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.ReadOnly = True
        Me.txtAddress.Size = New System.Drawing.Size(265, 89)
        Me.txtAddress.TabIndex = 134
        Me.txtAddress.Text = "SMTP GMAIL:        smtp.gmail.com" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SMTP HOTMAIL :  smtp.live.com" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SMTP YAHOO :      smtp.mail.yahoo.com" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10 _
                    ) & "PORT : 587, 465, 25" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label146.Location = New System.Drawing.Point(403, 137)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(72, 15)
        Me.Label146.TabIndex = 123
        Me.Label146.Text = "Your Mail Id"
        '
        'txtYourMailID
        '
        Me.txtYourMailID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYourMailID.Location = New System.Drawing.Point(481, 137)
        Me.txtYourMailID.MaxLength = 50
        Me.txtYourMailID.Name = "txtYourMailID"
        Me.txtYourMailID.Size = New System.Drawing.Size(184, 21)
        Me.txtYourMailID.TabIndex = 65
        '
        'txtPort
        '
        Me.txtPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPort.Location = New System.Drawing.Point(481, 114)
        Me.txtPort.MaxLength = 50
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(87, 21)
        Me.txtPort.TabIndex = 64
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(435, 114)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(40, 15)
        Me.Label31.TabIndex = 70
        Me.Label31.Text = "PORT"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(414, 92)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(61, 15)
        Me.Label22.TabIndex = 56
        Me.Label22.Text = "Password"
        '
        'txtPassword
        '
        Me.txtPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(481, 92)
        Me.txtPassword.MaxLength = 50
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(184, 21)
        Me.txtPassword.TabIndex = 63
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(434, 70)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 15)
        Me.Label21.TabIndex = 54
        Me.Label21.Text = "Name"
        '
        'txtDisplayName
        '
        Me.txtDisplayName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisplayName.Location = New System.Drawing.Point(481, 70)
        Me.txtDisplayName.MaxLength = 50
        Me.txtDisplayName.Name = "txtDisplayName"
        Me.txtDisplayName.Size = New System.Drawing.Size(184, 21)
        Me.txtDisplayName.TabIndex = 62
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(431, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(44, 15)
        Me.Label20.TabIndex = 52
        Me.Label20.Text = "Mail Id"
        '
        'txtMailId
        '
        Me.txtMailId.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMailId.Location = New System.Drawing.Point(481, 48)
        Me.txtMailId.MaxLength = 50
        Me.txtMailId.Name = "txtMailId"
        Me.txtMailId.Size = New System.Drawing.Size(184, 21)
        Me.txtMailId.TabIndex = 61
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(434, 26)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(41, 15)
        Me.Label19.TabIndex = 50
        Me.Label19.Text = "SMTP"
        '
        'txtSMTP
        '
        Me.txtSMTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSMTP.Location = New System.Drawing.Point(481, 26)
        Me.txtSMTP.MaxLength = 50
        Me.txtSMTP.Name = "txtSMTP"
        Me.txtSMTP.Size = New System.Drawing.Size(184, 21)
        Me.txtSMTP.TabIndex = 60
        '
        'txtPOP
        '
        Me.txtPOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPOP.Location = New System.Drawing.Point(481, 4)
        Me.txtPOP.MaxLength = 50
        Me.txtPOP.Name = "txtPOP"
        Me.txtPOP.Size = New System.Drawing.Size(184, 21)
        Me.txtPOP.TabIndex = 59
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(443, 4)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(32, 15)
        Me.Label18.TabIndex = 47
        Me.Label18.Text = "POP"
        '
        'PrinterOptions
        '
        Me.PrinterOptions.Controls.Add(Me.txtGSTFormNo)
        Me.PrinterOptions.Controls.Add(Me.Label140)
        Me.PrinterOptions.Controls.Add(Me.txtRetailFormatNo)
        Me.PrinterOptions.Controls.Add(Me.Label6)
        Me.PrinterOptions.Controls.Add(Me.txtSaleFormatNo)
        Me.PrinterOptions.Controls.Add(Me.Label4)
        Me.PrinterOptions.Location = New System.Drawing.Point(4, 24)
        Me.PrinterOptions.Name = "PrinterOptions"
        Me.PrinterOptions.Size = New System.Drawing.Size(984, 445)
        Me.PrinterOptions.TabIndex = 5
        Me.PrinterOptions.Text = "Printer Options"
        Me.PrinterOptions.UseVisualStyleBackColor = True
        '
        'txtGSTFormNo
        '
        Me.txtGSTFormNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtGSTFormNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtGSTFormNo.Location = New System.Drawing.Point(779, 75)
        Me.txtGSTFormNo.Name = "txtGSTFormNo"
        Me.txtGSTFormNo.Size = New System.Drawing.Size(100, 21)
        Me.txtGSTFormNo.TabIndex = 178
        Me.txtGSTFormNo.Visible = False
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label140.ForeColor = System.Drawing.Color.DarkOliveGreen
        Me.Label140.Location = New System.Drawing.Point(631, 78)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(120, 15)
        Me.Label140.TabIndex = 177
        Me.Label140.Text = "GST Sale Format No"
        Me.Label140.Visible = False
        '
        'txtRetailFormatNo
        '
        Me.txtRetailFormatNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRetailFormatNo.Location = New System.Drawing.Point(779, 51)
        Me.txtRetailFormatNo.Name = "txtRetailFormatNo"
        Me.txtRetailFormatNo.Size = New System.Drawing.Size(100, 21)
        Me.txtRetailFormatNo.TabIndex = 150
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(631, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 15)
        Me.Label6.TabIndex = 149
        Me.Label6.Text = "Retail Bill Format No"
        '
        'txtSaleFormatNo
        '
        Me.txtSaleFormatNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSaleFormatNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaleFormatNo.Location = New System.Drawing.Point(779, 26)
        Me.txtSaleFormatNo.Name = "txtSaleFormatNo"
        Me.txtSaleFormatNo.Size = New System.Drawing.Size(100, 21)
        Me.txtSaleFormatNo.TabIndex = 148
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(631, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 15)
        Me.Label4.TabIndex = 147
        Me.Label4.Text = "Format No"
        '
        'NumberControls
        '
        Me.NumberControls.BackColor = System.Drawing.Color.White
        Me.NumberControls.Controls.Add(Me.Label151)
        Me.NumberControls.Controls.Add(Me.txtStkRec)
        Me.NumberControls.Controls.Add(Me.Label150)
        Me.NumberControls.Controls.Add(Me.txtStkIss)
        Me.NumberControls.Controls.Add(Me.Label142)
        Me.NumberControls.Controls.Add(Me.txtIncVNo)
        Me.NumberControls.Controls.Add(Me.Label139)
        Me.NumberControls.Controls.Add(Me.Label137)
        Me.NumberControls.Controls.Add(Me.txtRSRNo)
        Me.NumberControls.Controls.Add(Me.Label129)
        Me.NumberControls.Controls.Add(Me.txtCrnStkNoExp)
        Me.NumberControls.Controls.Add(Me.Label128)
        Me.NumberControls.Controls.Add(Me.txtDrnStkNoExp)
        Me.NumberControls.Controls.Add(Me.txtSaleBNo)
        Me.NumberControls.Controls.Add(Me.txtManBNo)
        Me.NumberControls.Controls.Add(Me.Label113)
        Me.NumberControls.Controls.Add(Me.txtPurchasePoNo)
        Me.NumberControls.Controls.Add(Me.Label112)
        Me.NumberControls.Controls.Add(Me.txtSalePoNo)
        Me.NumberControls.Controls.Add(Me.Label111)
        Me.NumberControls.Controls.Add(Me.cmdPurcRefNo)
        Me.NumberControls.Controls.Add(Me.btnRenumJV)
        Me.NumberControls.Controls.Add(Me.Label109)
        Me.NumberControls.Controls.Add(Me.txtRetChlNo)
        Me.NumberControls.Controls.Add(Me.Label108)
        Me.NumberControls.Controls.Add(Me.Label107)
        Me.NumberControls.Controls.Add(Me.txtRetBNo)
        Me.NumberControls.Controls.Add(Me.Label106)
        Me.NumberControls.Controls.Add(Me.Label105)
        Me.NumberControls.Controls.Add(Me.Label104)
        Me.NumberControls.Controls.Add(Me.txtChqBNo)
        Me.NumberControls.Controls.Add(Me.Label103)
        Me.NumberControls.Controls.Add(Me.Label102)
        Me.NumberControls.Controls.Add(Me.Label101)
        Me.NumberControls.Controls.Add(Me.Label100)
        Me.NumberControls.Controls.Add(Me.txtSaleChlNo)
        Me.NumberControls.Controls.Add(Me.txtPchlrefNo)
        Me.NumberControls.Controls.Add(Me.txtExcNo)
        Me.NumberControls.Controls.Add(Me.txtOpenStkNo)
        Me.NumberControls.Controls.Add(Me.txtDrnStkNo)
        Me.NumberControls.Controls.Add(Me.txtCrnStkNo)
        Me.NumberControls.Controls.Add(Me.txtPurRefNo)
        Me.NumberControls.Controls.Add(Me.Label99)
        Me.NumberControls.Controls.Add(Me.Label98)
        Me.NumberControls.Controls.Add(Me.Label97)
        Me.NumberControls.Controls.Add(Me.Label96)
        Me.NumberControls.Controls.Add(Me.txtCrnAmtNo)
        Me.NumberControls.Controls.Add(Me.txtDrnAmtNo)
        Me.NumberControls.Controls.Add(Me.txtJVNo)
        Me.NumberControls.Controls.Add(Me.Label24)
        Me.NumberControls.Controls.Add(Me.Label25)
        Me.NumberControls.Controls.Add(Me.txtCashRNo)
        Me.NumberControls.Controls.Add(Me.txtCashPNo)
        Me.NumberControls.Controls.Add(Me.txtBankPNo)
        Me.NumberControls.Controls.Add(Me.Label10)
        Me.NumberControls.Controls.Add(Me.txtBankRNo)
        Me.NumberControls.Controls.Add(Me.Label9)
        Me.NumberControls.Location = New System.Drawing.Point(4, 24)
        Me.NumberControls.Name = "NumberControls"
        Me.NumberControls.Size = New System.Drawing.Size(984, 445)
        Me.NumberControls.TabIndex = 6
        Me.NumberControls.Text = "Number Controls"
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label151.Location = New System.Drawing.Point(66, 248)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(122, 16)
        Me.Label151.TabIndex = 131
        Me.Label151.Text = "Stock Transfer Rec"
        '
        'txtStkRec
        '
        Me.txtStkRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStkRec.Location = New System.Drawing.Point(202, 249)
        Me.txtStkRec.Name = "txtStkRec"
        Me.txtStkRec.Size = New System.Drawing.Size(100, 22)
        Me.txtStkRec.TabIndex = 132
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label150.Location = New System.Drawing.Point(74, 226)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(114, 16)
        Me.Label150.TabIndex = 129
        Me.Label150.Text = "Stock Transfer Iss"
        '
        'txtStkIss
        '
        Me.txtStkIss.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStkIss.Location = New System.Drawing.Point(202, 226)
        Me.txtStkIss.Name = "txtStkIss"
        Me.txtStkIss.Size = New System.Drawing.Size(100, 22)
        Me.txtStkIss.TabIndex = 130
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label142.Location = New System.Drawing.Point(63, 204)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(125, 16)
        Me.Label142.TabIndex = 127
        Me.Label142.Text = "Income Voucher No"
        '
        'txtIncVNo
        '
        Me.txtIncVNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncVNo.Location = New System.Drawing.Point(202, 204)
        Me.txtIncVNo.Name = "txtIncVNo"
        Me.txtIncVNo.Size = New System.Drawing.Size(100, 22)
        Me.txtIncVNo.TabIndex = 128
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label139.ForeColor = System.Drawing.Color.Maroon
        Me.Label139.Location = New System.Drawing.Point(497, 336)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(111, 16)
        Me.Label139.TabIndex = 125
        Me.Label139.Text = "GST Sale Bill No "
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label137.Location = New System.Drawing.Point(485, 314)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(118, 16)
        Me.Label137.TabIndex = 50
        Me.Label137.Text = "Retail Sale Ret No"
        '
        'txtRSRNo
        '
        Me.txtRSRNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRSRNo.Location = New System.Drawing.Point(621, 314)
        Me.txtRSRNo.Name = "txtRSRNo"
        Me.txtRSRNo.Size = New System.Drawing.Size(100, 22)
        Me.txtRSRNo.TabIndex = 122
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label129.Location = New System.Drawing.Point(444, 94)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(156, 16)
        Me.Label129.TabIndex = 48
        Me.Label129.Text = "Credit Note No (Exp Bkg)"
        '
        'txtCrnStkNoExp
        '
        Me.txtCrnStkNoExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCrnStkNoExp.Location = New System.Drawing.Point(621, 94)
        Me.txtCrnStkNoExp.Name = "txtCrnStkNoExp"
        Me.txtCrnStkNoExp.Size = New System.Drawing.Size(100, 22)
        Me.txtCrnStkNoExp.TabIndex = 112
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label128.Location = New System.Drawing.Point(449, 138)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(153, 16)
        Me.Label128.TabIndex = 46
        Me.Label128.Text = "Debit Note No (Exp Bkg)"
        '
        'txtDrnStkNoExp
        '
        Me.txtDrnStkNoExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDrnStkNoExp.Location = New System.Drawing.Point(621, 138)
        Me.txtDrnStkNoExp.Name = "txtDrnStkNoExp"
        Me.txtDrnStkNoExp.Size = New System.Drawing.Size(100, 22)
        Me.txtDrnStkNoExp.TabIndex = 114
        '
        'txtSaleBNo
        '
        Me.txtSaleBNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaleBNo.Location = New System.Drawing.Point(621, 336)
        Me.txtSaleBNo.Name = "txtSaleBNo"
        Me.txtSaleBNo.Size = New System.Drawing.Size(100, 22)
        Me.txtSaleBNo.TabIndex = 108
        '
        'txtManBNo
        '
        Me.txtManBNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtManBNo.Location = New System.Drawing.Point(621, 292)
        Me.txtManBNo.Name = "txtManBNo"
        Me.txtManBNo.Size = New System.Drawing.Size(100, 22)
        Me.txtManBNo.TabIndex = 121
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.Location = New System.Drawing.Point(509, 292)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(96, 16)
        Me.Label113.TabIndex = 41
        Me.Label113.Text = "Manual Bill No "
        '
        'txtPurchasePoNo
        '
        Me.txtPurchasePoNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPurchasePoNo.Location = New System.Drawing.Point(621, 390)
        Me.txtPurchasePoNo.Name = "txtPurchasePoNo"
        Me.txtPurchasePoNo.Size = New System.Drawing.Size(100, 22)
        Me.txtPurchasePoNo.TabIndex = 124
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.Location = New System.Drawing.Point(486, 390)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(122, 16)
        Me.Label112.TabIndex = 39
        Me.Label112.Text = "Purchase Order No"
        '
        'txtSalePoNo
        '
        Me.txtSalePoNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalePoNo.Location = New System.Drawing.Point(621, 367)
        Me.txtSalePoNo.Name = "txtSalePoNo"
        Me.txtSalePoNo.Size = New System.Drawing.Size(100, 22)
        Me.txtSalePoNo.TabIndex = 123
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.Location = New System.Drawing.Point(510, 367)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(100, 16)
        Me.Label111.TabIndex = 37
        Me.Label111.Text = "Sales Order No"
        '
        'cmdPurcRefNo
        '
        Me.cmdPurcRefNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPurcRefNo.Location = New System.Drawing.Point(20, 367)
        Me.cmdPurcRefNo.Name = "cmdPurcRefNo"
        Me.cmdPurcRefNo.Size = New System.Drawing.Size(154, 40)
        Me.cmdPurcRefNo.TabIndex = 36
        Me.cmdPurcRefNo.Text = "Re Number PURCHASE REF NO"
        Me.cmdPurcRefNo.UseVisualStyleBackColor = True
        Me.cmdPurcRefNo.Visible = False
        '
        'btnRenumJV
        '
        Me.btnRenumJV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRenumJV.Location = New System.Drawing.Point(20, 326)
        Me.btnRenumJV.Name = "btnRenumJV"
        Me.btnRenumJV.Size = New System.Drawing.Size(154, 40)
        Me.btnRenumJV.TabIndex = 35
        Me.btnRenumJV.Text = "Re Number JOURNAL VOUCHER"
        Me.btnRenumJV.UseVisualStyleBackColor = True
        Me.btnRenumJV.Visible = False
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.ForeColor = System.Drawing.Color.DarkRed
        Me.Label109.Location = New System.Drawing.Point(17, 410)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(384, 15)
        Me.Label109.TabIndex = 34
        Me.Label109.Text = "*  Put One Number before the Voucher no you want to start."
        '
        'txtRetChlNo
        '
        Me.txtRetChlNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRetChlNo.Location = New System.Drawing.Point(621, 270)
        Me.txtRetChlNo.Name = "txtRetChlNo"
        Me.txtRetChlNo.Size = New System.Drawing.Size(100, 22)
        Me.txtRetChlNo.TabIndex = 120
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.Location = New System.Drawing.Point(491, 270)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(111, 16)
        Me.Label108.TabIndex = 32
        Me.Label108.Text = "Retail Challan No"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.Location = New System.Drawing.Point(486, 248)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(115, 16)
        Me.Label107.TabIndex = 31
        Me.Label107.Text = "Retail Sale Bill No"
        '
        'txtRetBNo
        '
        Me.txtRetBNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRetBNo.Location = New System.Drawing.Point(621, 248)
        Me.txtRetBNo.Name = "txtRetBNo"
        Me.txtRetBNo.Size = New System.Drawing.Size(100, 22)
        Me.txtRetBNo.TabIndex = 119
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(47, 182)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(141, 16)
        Me.Label106.TabIndex = 29
        Me.Label106.Text = "Cheque Boucncing No"
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.Location = New System.Drawing.Point(474, 226)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(128, 16)
        Me.Label105.TabIndex = 28
        Me.Label105.Text = "Sale Challan Ref No"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.Location = New System.Drawing.Point(443, 204)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(157, 16)
        Me.Label104.TabIndex = 27
        Me.Label104.Text = "Purchase Challan Ref No"
        '
        'txtChqBNo
        '
        Me.txtChqBNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChqBNo.Location = New System.Drawing.Point(202, 182)
        Me.txtChqBNo.Name = "txtChqBNo"
        Me.txtChqBNo.Size = New System.Drawing.Size(100, 22)
        Me.txtChqBNo.TabIndex = 107
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.Location = New System.Drawing.Point(494, 182)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(109, 16)
        Me.Label103.TabIndex = 25
        Me.Label103.Text = "Exchange Bill No"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(489, 160)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(116, 16)
        Me.Label102.TabIndex = 24
        Me.Label102.Text = "Opening Stock No"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.Location = New System.Drawing.Point(514, 116)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(92, 16)
        Me.Label101.TabIndex = 23
        Me.Label101.Text = "Debit Note No"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.Location = New System.Drawing.Point(510, 72)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(95, 16)
        Me.Label100.TabIndex = 22
        Me.Label100.Text = "Credit Note No"
        '
        'txtSaleChlNo
        '
        Me.txtSaleChlNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaleChlNo.Location = New System.Drawing.Point(621, 226)
        Me.txtSaleChlNo.Name = "txtSaleChlNo"
        Me.txtSaleChlNo.Size = New System.Drawing.Size(100, 22)
        Me.txtSaleChlNo.TabIndex = 118
        '
        'txtPchlrefNo
        '
        Me.txtPchlrefNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPchlrefNo.Location = New System.Drawing.Point(621, 204)
        Me.txtPchlrefNo.Name = "txtPchlrefNo"
        Me.txtPchlrefNo.Size = New System.Drawing.Size(100, 22)
        Me.txtPchlrefNo.TabIndex = 117
        '
        'txtExcNo
        '
        Me.txtExcNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExcNo.Location = New System.Drawing.Point(621, 182)
        Me.txtExcNo.Name = "txtExcNo"
        Me.txtExcNo.Size = New System.Drawing.Size(100, 22)
        Me.txtExcNo.TabIndex = 116
        '
        'txtOpenStkNo
        '
        Me.txtOpenStkNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOpenStkNo.Location = New System.Drawing.Point(621, 160)
        Me.txtOpenStkNo.Name = "txtOpenStkNo"
        Me.txtOpenStkNo.Size = New System.Drawing.Size(100, 22)
        Me.txtOpenStkNo.TabIndex = 115
        '
        'txtDrnStkNo
        '
        Me.txtDrnStkNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDrnStkNo.Location = New System.Drawing.Point(621, 116)
        Me.txtDrnStkNo.Name = "txtDrnStkNo"
        Me.txtDrnStkNo.Size = New System.Drawing.Size(100, 22)
        Me.txtDrnStkNo.TabIndex = 113
        '
        'txtCrnStkNo
        '
        Me.txtCrnStkNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCrnStkNo.Location = New System.Drawing.Point(621, 72)
        Me.txtCrnStkNo.Name = "txtCrnStkNo"
        Me.txtCrnStkNo.Size = New System.Drawing.Size(100, 22)
        Me.txtCrnStkNo.TabIndex = 111
        '
        'txtPurRefNo
        '
        Me.txtPurRefNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPurRefNo.Location = New System.Drawing.Point(621, 50)
        Me.txtPurRefNo.Name = "txtPurRefNo"
        Me.txtPurRefNo.Size = New System.Drawing.Size(100, 22)
        Me.txtPurRefNo.TabIndex = 110
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(496, 50)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(109, 16)
        Me.Label99.TabIndex = 14
        Me.Label99.Text = "Purchase Ref No"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(40, 160)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(148, 16)
        Me.Label98.TabIndex = 13
        Me.Label98.Text = "Debit Note No (Amount)"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(37, 138)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(151, 16)
        Me.Label97.TabIndex = 12
        Me.Label97.Text = "Credit Note No (Amount)"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.Location = New System.Drawing.Point(63, 116)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(125, 16)
        Me.Label96.TabIndex = 11
        Me.Label96.Text = "Journal Voucher No"
        '
        'txtCrnAmtNo
        '
        Me.txtCrnAmtNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCrnAmtNo.Location = New System.Drawing.Point(202, 138)
        Me.txtCrnAmtNo.Name = "txtCrnAmtNo"
        Me.txtCrnAmtNo.Size = New System.Drawing.Size(100, 22)
        Me.txtCrnAmtNo.TabIndex = 105
        '
        'txtDrnAmtNo
        '
        Me.txtDrnAmtNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDrnAmtNo.Location = New System.Drawing.Point(202, 160)
        Me.txtDrnAmtNo.Name = "txtDrnAmtNo"
        Me.txtDrnAmtNo.Size = New System.Drawing.Size(100, 22)
        Me.txtDrnAmtNo.TabIndex = 106
        '
        'txtJVNo
        '
        Me.txtJVNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJVNo.Location = New System.Drawing.Point(202, 116)
        Me.txtJVNo.Name = "txtJVNo"
        Me.txtJVNo.Size = New System.Drawing.Size(100, 22)
        Me.txtJVNo.TabIndex = 104
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(20, 94)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(168, 16)
        Me.Label24.TabIndex = 7
        Me.Label24.Text = "Cash Payment Voucher No"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(26, 72)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(162, 16)
        Me.Label25.TabIndex = 6
        Me.Label25.Text = "Cash Receipt Voucher No"
        '
        'txtCashRNo
        '
        Me.txtCashRNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCashRNo.Location = New System.Drawing.Point(202, 72)
        Me.txtCashRNo.Name = "txtCashRNo"
        Me.txtCashRNo.Size = New System.Drawing.Size(100, 22)
        Me.txtCashRNo.TabIndex = 102
        '
        'txtCashPNo
        '
        Me.txtCashPNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCashPNo.Location = New System.Drawing.Point(202, 94)
        Me.txtCashPNo.Name = "txtCashPNo"
        Me.txtCashPNo.Size = New System.Drawing.Size(100, 22)
        Me.txtCashPNo.TabIndex = 103
        '
        'txtBankPNo
        '
        Me.txtBankPNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankPNo.Location = New System.Drawing.Point(202, 50)
        Me.txtBankPNo.Name = "txtBankPNo"
        Me.txtBankPNo.Size = New System.Drawing.Size(100, 22)
        Me.txtBankPNo.TabIndex = 101
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(20, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(168, 16)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Bank Payment Voucher No"
        '
        'txtBankRNo
        '
        Me.txtBankRNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankRNo.Location = New System.Drawing.Point(202, 28)
        Me.txtBankRNo.Name = "txtBankRNo"
        Me.txtBankRNo.Size = New System.Drawing.Size(100, 22)
        Me.txtBankRNo.TabIndex = 100
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(26, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(162, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Bank Receipt Voucher No"
        '
        'chkChangeGoldRTSale
        '
        Me.chkChangeGoldRTSale.AutoSize = True
        Me.chkChangeGoldRTSale.Location = New System.Drawing.Point(40, 145)
        Me.chkChangeGoldRTSale.Name = "chkChangeGoldRTSale"
        Me.chkChangeGoldRTSale.Size = New System.Drawing.Size(231, 19)
        Me.chkChangeGoldRTSale.TabIndex = 19
        Me.chkChangeGoldRTSale.Text = "Change Gold RATE as per purity"
        Me.chkChangeGoldRTSale.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(10, 145)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(24, 15)
        Me.Label28.TabIndex = 18
        Me.Label28.Text = "6)."
        '
        'utlSetupBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 610)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "utlSetupBox"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Setup Box"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.Sale.ResumeLayout(False)
        Me.Sale.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Purchase.ResumeLayout(False)
        Me.Purchase.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.General.ResumeLayout(False)
        Me.General.PerformLayout()
        Me.PrinterOptions.ResumeLayout(False)
        Me.PrinterOptions.PerformLayout()
        Me.NumberControls.ResumeLayout(False)
        Me.NumberControls.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBackupPath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmbState As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Sale As System.Windows.Forms.TabPage
    Friend WithEvents Purchase As System.Windows.Forms.TabPage
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents General As System.Windows.Forms.TabPage
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtSMTP As System.Windows.Forms.TextBox
    Friend WithEvents txtPOP As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtDisplayName As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtMailId As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents PrinterOptions As System.Windows.Forms.TabPage
    Friend WithEvents NumberControls As System.Windows.Forms.TabPage
    Friend WithEvents txtBankRNo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtBankPNo As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCashRNo As System.Windows.Forms.TextBox
    Friend WithEvents txtCashPNo As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtCrnAmtNo As System.Windows.Forms.TextBox
    Friend WithEvents txtDrnAmtNo As System.Windows.Forms.TextBox
    Friend WithEvents txtJVNo As System.Windows.Forms.TextBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents txtSaleChlNo As System.Windows.Forms.TextBox
    Friend WithEvents txtPchlrefNo As System.Windows.Forms.TextBox
    Friend WithEvents txtExcNo As System.Windows.Forms.TextBox
    Friend WithEvents txtOpenStkNo As System.Windows.Forms.TextBox
    Friend WithEvents txtDrnStkNo As System.Windows.Forms.TextBox
    Friend WithEvents txtCrnStkNo As System.Windows.Forms.TextBox
    Friend WithEvents txtPurRefNo As System.Windows.Forms.TextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents txtChqBNo As System.Windows.Forms.TextBox
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents txtRetBNo As System.Windows.Forms.TextBox
    Friend WithEvents txtRetChlNo As System.Windows.Forms.TextBox
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents btnRenumJV As System.Windows.Forms.Button
    Friend WithEvents cmdPurcRefNo As System.Windows.Forms.Button
    Friend WithEvents txtPurchasePoNo As System.Windows.Forms.TextBox
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents txtSalePoNo As System.Windows.Forms.TextBox
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents txtManBNo As System.Windows.Forms.TextBox
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents txtCrnStkNoExp As System.Windows.Forms.TextBox
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents txtDrnStkNoExp As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents txtRSRNo As System.Windows.Forms.TextBox
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents txtIncVNo As System.Windows.Forms.TextBox
    Friend WithEvents Label146 As System.Windows.Forms.Label
    Friend WithEvents txtYourMailID As System.Windows.Forms.TextBox
    Friend WithEvents Label151 As System.Windows.Forms.Label
    Friend WithEvents txtStkRec As System.Windows.Forms.TextBox
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents txtStkIss As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtSaleBNo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkGSTManualPurchase As System.Windows.Forms.CheckBox
    Friend WithEvents chkGoldTounchPurc As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkGoldTounchSale As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkPurcFormula As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkSaleFormula As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtGSTFormNo As System.Windows.Forms.TextBox
    Friend WithEvents Label140 As System.Windows.Forms.Label
    Friend WithEvents txtRetailFormatNo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSaleFormatNo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkAllowNeg As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtChangeGoldRTSale As System.Windows.Forms.RadioButton
    Friend WithEvents rbtChangeGoldWTSale As System.Windows.Forms.RadioButton
    Friend WithEvents cmbSaleGoldTounch As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSaleSilverdTounch As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents rbtChangeSilverRTSale As System.Windows.Forms.RadioButton
    Friend WithEvents rbtChangeSilverWTSale As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbPurcSilverdTounch As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents rbtChangeSilverRTPurc As System.Windows.Forms.RadioButton
    Friend WithEvents rbtChangeSilverWTPurc As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbPurcGoldTounch As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents rbtChangeGoldRTPurc As System.Windows.Forms.RadioButton
    Friend WithEvents rbtChangeGoldWTPurc As System.Windows.Forms.RadioButton
    Friend WithEvents chkEnableBarCode As System.Windows.Forms.CheckBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents rbtNoChangeSilver As System.Windows.Forms.RadioButton
    Friend WithEvents rbtNoChangeGold As System.Windows.Forms.RadioButton
    Friend WithEvents chkApplyWastageGoldPur As System.Windows.Forms.CheckBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents chkApplyWastageGoldSale As System.Windows.Forms.CheckBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents chkChangeGoldRTSale As System.Windows.Forms.CheckBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
End Class
