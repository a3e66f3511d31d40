<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class trnLoanAcc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(trnLoanAcc))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.txtFileChg = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GrpBank = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboBankName = New System.Windows.Forms.ComboBox
        Me.txtChqDt = New System.Windows.Forms.TextBox
        Me.dtpChqDt = New System.Windows.Forms.DateTimePicker
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtChqNo = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmbCB = New System.Windows.Forms.ComboBox
        Me.txtRemark = New System.Windows.Forms.TextBox
        Me.picItem = New System.Windows.Forms.PictureBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtItemId = New System.Windows.Forms.TextBox
        Me.txtTotalAmt = New System.Windows.Forms.TextBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.txtInstAmt = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtInstt = New System.Windows.Forms.TextBox
        Me.pnlModi = New System.Windows.Forms.Panel
        Me.cmdRemove = New System.Windows.Forms.Button
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.cmdTop = New System.Windows.Forms.Button
        Me.cmdPrevious = New System.Windows.Forms.Button
        Me.cmdNext = New System.Windows.Forms.Button
        Me.cmdBottom = New System.Windows.Forms.Button
        Me.txtMoneyPaid = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtAcNo = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCsAddress = New System.Windows.Forms.TextBox
        Me.txtCsCity = New System.Windows.Forms.TextBox
        Me.txtCsPhone = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtOpenDate = New System.Windows.Forms.TextBox
        Me.dtpOpenDate = New System.Windows.Forms.DateTimePicker
        Me.Label37 = New System.Windows.Forms.Label
        Me.lblVchrDt = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.lblVchrNo = New System.Windows.Forms.Label
        Me.txtCsName = New System.Windows.Forms.TextBox
        Me.txtCsCode = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.lblSearch = New System.Windows.Forms.Label
        Me.Grid = New System.Windows.Forms.DataGridView
        Me.txtCsPin = New System.Windows.Forms.TextBox
        Me.Header = New System.Windows.Forms.Panel
        Me.HeaderText = New System.Windows.Forms.Label
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GrpBank.SuspendLayout()
        CType(Me.picItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlModi.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Header.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Controls.Add(Me.txtCsPin)
        Me.Panel1.Controls.Add(Me.Header)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(864, 532)
        Me.Panel1.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(3, 43)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(856, 485)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtFileChg)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.GrpBank)
        Me.TabPage1.Controls.Add(Me.cmbCB)
        Me.TabPage1.Controls.Add(Me.txtRemark)
        Me.TabPage1.Controls.Add(Me.picItem)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.txtItemId)
        Me.TabPage1.Controls.Add(Me.txtTotalAmt)
        Me.TabPage1.Controls.Add(Me.LinkLabel1)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Controls.Add(Me.txtInstAmt)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.txtInstt)
        Me.TabPage1.Controls.Add(Me.pnlModi)
        Me.TabPage1.Controls.Add(Me.txtMoneyPaid)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.txtAcNo)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txtCsAddress)
        Me.TabPage1.Controls.Add(Me.txtCsCity)
        Me.TabPage1.Controls.Add(Me.txtCsPhone)
        Me.TabPage1.Controls.Add(Me.Label36)
        Me.TabPage1.Controls.Add(Me.txtOpenDate)
        Me.TabPage1.Controls.Add(Me.dtpOpenDate)
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.TabPage1.Controls.Add(Me.lblVchrDt)
        Me.TabPage1.Controls.Add(Me.Label39)
        Me.TabPage1.Controls.Add(Me.Label40)
        Me.TabPage1.Controls.Add(Me.lblVchrNo)
        Me.TabPage1.Controls.Add(Me.txtCsName)
        Me.TabPage1.Controls.Add(Me.txtCsCode)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(848, 459)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General Information"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtFileChg
        '
        Me.txtFileChg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileChg.Location = New System.Drawing.Point(149, 277)
        Me.txtFileChg.Name = "txtFileChg"
        Me.txtFileChg.Size = New System.Drawing.Size(96, 21)
        Me.txtFileChg.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 280)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 15)
        Me.Label1.TabIndex = 875
        Me.Label1.Text = "File Charges"
        '
        'GrpBank
        '
        Me.GrpBank.Controls.Add(Me.Label9)
        Me.GrpBank.Controls.Add(Me.cboBankName)
        Me.GrpBank.Controls.Add(Me.txtChqDt)
        Me.GrpBank.Controls.Add(Me.dtpChqDt)
        Me.GrpBank.Controls.Add(Me.Label12)
        Me.GrpBank.Controls.Add(Me.txtChqNo)
        Me.GrpBank.Controls.Add(Me.Label10)
        Me.GrpBank.Location = New System.Drawing.Point(13, 318)
        Me.GrpBank.Name = "GrpBank"
        Me.GrpBank.Size = New System.Drawing.Size(451, 77)
        Me.GrpBank.TabIndex = 873
        Me.GrpBank.TabStop = False
        Me.GrpBank.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(22, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(81, 15)
        Me.Label9.TabIndex = 912
        Me.Label9.Text = "Bank Name"
        '
        'cboBankName
        '
        Me.cboBankName.BackColor = System.Drawing.Color.White
        Me.cboBankName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBankName.FormattingEnabled = True
        Me.cboBankName.Location = New System.Drawing.Point(121, 15)
        Me.cboBankName.Name = "cboBankName"
        Me.cboBankName.Size = New System.Drawing.Size(300, 23)
        Me.cboBankName.TabIndex = 17
        '
        'txtChqDt
        '
        Me.txtChqDt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChqDt.Location = New System.Drawing.Point(319, 43)
        Me.txtChqDt.Name = "txtChqDt"
        Me.txtChqDt.Size = New System.Drawing.Size(83, 21)
        Me.txtChqDt.TabIndex = 19
        '
        'dtpChqDt
        '
        Me.dtpChqDt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpChqDt.Location = New System.Drawing.Point(402, 43)
        Me.dtpChqDt.Name = "dtpChqDt"
        Me.dtpChqDt.Size = New System.Drawing.Size(20, 21)
        Me.dtpChqDt.TabIndex = 20
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(276, 43)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(37, 15)
        Me.Label12.TabIndex = 334
        Me.Label12.Text = "Date"
        '
        'txtChqNo
        '
        Me.txtChqNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChqNo.Location = New System.Drawing.Point(121, 40)
        Me.txtChqNo.Name = "txtChqNo"
        Me.txtChqNo.Size = New System.Drawing.Size(96, 21)
        Me.txtChqNo.TabIndex = 18
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(22, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(54, 15)
        Me.Label10.TabIndex = 327
        Me.Label10.Text = "Chq No"
        '
        'cmbCB
        '
        Me.cmbCB.AutoCompleteCustomSource.AddRange(New String() {"Cash", "Bank"})
        Me.cmbCB.FormattingEnabled = True
        Me.cmbCB.Items.AddRange(New Object() {"Cash", "Bank"})
        Me.cmbCB.Location = New System.Drawing.Point(260, 161)
        Me.cmbCB.Name = "cmbCB"
        Me.cmbCB.Size = New System.Drawing.Size(121, 21)
        Me.cmbCB.TabIndex = 11
        Me.cmbCB.Text = "Cash"
        '
        'txtRemark
        '
        Me.txtRemark.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemark.Location = New System.Drawing.Point(149, 254)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(315, 21)
        Me.txtRemark.TabIndex = 15
        '
        'picItem
        '
        Me.picItem.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picItem.Location = New System.Drawing.Point(503, 134)
        Me.picItem.Name = "picItem"
        Me.picItem.Size = New System.Drawing.Size(274, 154)
        Me.picItem.TabIndex = 871
        Me.picItem.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 257)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 15)
        Me.Label8.TabIndex = 329
        Me.Label8.Text = "Remark"
        '
        'txtItemId
        '
        Me.txtItemId.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemId.Location = New System.Drawing.Point(148, 134)
        Me.txtItemId.Name = "txtItemId"
        Me.txtItemId.Size = New System.Drawing.Size(328, 21)
        Me.txtItemId.TabIndex = 9
        '
        'txtTotalAmt
        '
        Me.txtTotalAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalAmt.Location = New System.Drawing.Point(149, 231)
        Me.txtTotalAmt.Name = "txtTotalAmt"
        Me.txtTotalAmt.Size = New System.Drawing.Size(96, 21)
        Me.txtTotalAmt.TabIndex = 14
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(10, 134)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(110, 16)
        Me.LinkLabel1.TabIndex = 8
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Get Slip Image"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 234)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(114, 15)
        Me.Label7.TabIndex = 328
        Me.Label7.Text = "Total Receivable"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(739, 61)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(98, 20)
        Me.TextBox1.TabIndex = 6
        '
        'txtInstAmt
        '
        Me.txtInstAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInstAmt.Location = New System.Drawing.Point(149, 208)
        Me.txtInstAmt.Name = "txtInstAmt"
        Me.txtInstAmt.Size = New System.Drawing.Size(96, 21)
        Me.txtInstAmt.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 211)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(126, 15)
        Me.Label6.TabIndex = 326
        Me.Label6.Text = "Instalment Amount"
        '
        'txtInstt
        '
        Me.txtInstt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInstt.Location = New System.Drawing.Point(149, 185)
        Me.txtInstt.Name = "txtInstt"
        Me.txtInstt.Size = New System.Drawing.Size(96, 21)
        Me.txtInstt.TabIndex = 12
        '
        'pnlModi
        '
        Me.pnlModi.Controls.Add(Me.cmdRemove)
        Me.pnlModi.Controls.Add(Me.cmdExit)
        Me.pnlModi.Controls.Add(Me.cmdAdd)
        Me.pnlModi.Controls.Add(Me.cmdPrint)
        Me.pnlModi.Controls.Add(Me.cmdSave)
        Me.pnlModi.Controls.Add(Me.cmdEdit)
        Me.pnlModi.Controls.Add(Me.cmdTop)
        Me.pnlModi.Controls.Add(Me.cmdPrevious)
        Me.pnlModi.Controls.Add(Me.cmdNext)
        Me.pnlModi.Controls.Add(Me.cmdBottom)
        Me.pnlModi.Location = New System.Drawing.Point(131, 404)
        Me.pnlModi.Name = "pnlModi"
        Me.pnlModi.Size = New System.Drawing.Size(548, 51)
        Me.pnlModi.TabIndex = 863
        '
        'cmdRemove
        '
        Me.cmdRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.cmdRemove.Image = CType(resources.GetObject("cmdRemove.Image"), System.Drawing.Image)
        Me.cmdRemove.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdRemove.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmdRemove.Location = New System.Drawing.Point(112, 4)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(55, 43)
        Me.cmdRemove.TabIndex = 33
        Me.cmdRemove.Text = "&Remove Item"
        Me.cmdRemove.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRemove.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdExit.Location = New System.Drawing.Point(490, 4)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(55, 43)
        Me.cmdExit.TabIndex = 24
        Me.cmdExit.Text = "E&xit"
        Me.cmdExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'cmdAdd
        '
        Me.cmdAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.Image = CType(resources.GetObject("cmdAdd.Image"), System.Drawing.Image)
        Me.cmdAdd.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdAdd.Location = New System.Drawing.Point(4, 4)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(55, 43)
        Me.cmdAdd.TabIndex = 25
        Me.cmdAdd.Text = "&New"
        Me.cmdAdd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cmdPrint
        '
        Me.cmdPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
        Me.cmdPrint.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdPrint.Location = New System.Drawing.Point(166, 4)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(55, 43)
        Me.cmdPrint.TabIndex = 17
        Me.cmdPrint.Text = "&Print"
        Me.cmdPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdSave.Location = New System.Drawing.Point(58, 4)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(55, 43)
        Me.cmdSave.TabIndex = 21
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.Image = CType(resources.GetObject("cmdEdit.Image"), System.Drawing.Image)
        Me.cmdEdit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdEdit.Location = New System.Drawing.Point(220, 4)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(55, 43)
        Me.cmdEdit.TabIndex = 18
        Me.cmdEdit.Text = "&Modify"
        Me.cmdEdit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'cmdTop
        '
        Me.cmdTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTop.Image = CType(resources.GetObject("cmdTop.Image"), System.Drawing.Image)
        Me.cmdTop.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdTop.Location = New System.Drawing.Point(274, 4)
        Me.cmdTop.Name = "cmdTop"
        Me.cmdTop.Size = New System.Drawing.Size(55, 43)
        Me.cmdTop.TabIndex = 20
        Me.cmdTop.Text = "Top"
        Me.cmdTop.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdTop.UseVisualStyleBackColor = True
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrevious.Image = CType(resources.GetObject("cmdPrevious.Image"), System.Drawing.Image)
        Me.cmdPrevious.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdPrevious.Location = New System.Drawing.Point(328, 4)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(55, 43)
        Me.cmdPrevious.TabIndex = 21
        Me.cmdPrevious.Text = "Prev"
        Me.cmdPrevious.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPrevious.UseVisualStyleBackColor = True
        '
        'cmdNext
        '
        Me.cmdNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNext.Image = CType(resources.GetObject("cmdNext.Image"), System.Drawing.Image)
        Me.cmdNext.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdNext.Location = New System.Drawing.Point(382, 4)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(55, 43)
        Me.cmdNext.TabIndex = 22
        Me.cmdNext.Text = "Next"
        Me.cmdNext.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdBottom
        '
        Me.cmdBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBottom.Image = CType(resources.GetObject("cmdBottom.Image"), System.Drawing.Image)
        Me.cmdBottom.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdBottom.Location = New System.Drawing.Point(436, 4)
        Me.cmdBottom.Name = "cmdBottom"
        Me.cmdBottom.Size = New System.Drawing.Size(55, 43)
        Me.cmdBottom.TabIndex = 23
        Me.cmdBottom.Text = "Bottom"
        Me.cmdBottom.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdBottom.UseVisualStyleBackColor = True
        '
        'txtMoneyPaid
        '
        Me.txtMoneyPaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoneyPaid.Location = New System.Drawing.Point(148, 161)
        Me.txtMoneyPaid.Name = "txtMoneyPaid"
        Me.txtMoneyPaid.Size = New System.Drawing.Size(96, 21)
        Me.txtMoneyPaid.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 161)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 15)
        Me.Label4.TabIndex = 324
        Me.Label4.Text = "Money Paid"
        '
        'txtAcNo
        '
        Me.txtAcNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAcNo.Location = New System.Drawing.Point(100, 20)
        Me.txtAcNo.Name = "txtAcNo"
        Me.txtAcNo.Size = New System.Drawing.Size(85, 21)
        Me.txtAcNo.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 185)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(121, 15)
        Me.Label5.TabIndex = 322
        Me.Label5.Text = "No Of Instalments"
        '
        'txtCsAddress
        '
        Me.txtCsAddress.Location = New System.Drawing.Point(536, 40)
        Me.txtCsAddress.Name = "txtCsAddress"
        Me.txtCsAddress.Size = New System.Drawing.Size(301, 20)
        Me.txtCsAddress.TabIndex = 4
        '
        'txtCsCity
        '
        Me.txtCsCity.Location = New System.Drawing.Point(536, 62)
        Me.txtCsCity.Name = "txtCsCity"
        Me.txtCsCity.Size = New System.Drawing.Size(146, 20)
        Me.txtCsCity.TabIndex = 5
        '
        'txtCsPhone
        '
        Me.txtCsPhone.Location = New System.Drawing.Point(536, 84)
        Me.txtCsPhone.Name = "txtCsPhone"
        Me.txtCsPhone.Size = New System.Drawing.Size(301, 20)
        Me.txtCsPhone.TabIndex = 7
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(443, 17)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(45, 15)
        Me.Label36.TabIndex = 316
        Me.Label36.Text = "Name"
        '
        'txtOpenDate
        '
        Me.txtOpenDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOpenDate.Location = New System.Drawing.Point(237, 20)
        Me.txtOpenDate.Name = "txtOpenDate"
        Me.txtOpenDate.Size = New System.Drawing.Size(83, 21)
        Me.txtOpenDate.TabIndex = 1
        '
        'dtpOpenDate
        '
        Me.dtpOpenDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpOpenDate.Location = New System.Drawing.Point(320, 20)
        Me.dtpOpenDate.Name = "dtpOpenDate"
        Me.dtpOpenDate.Size = New System.Drawing.Size(20, 21)
        Me.dtpOpenDate.TabIndex = 303
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(444, 40)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(58, 15)
        Me.Label37.TabIndex = 317
        Me.Label37.Text = "Address"
        '
        'lblVchrDt
        '
        Me.lblVchrDt.AutoSize = True
        Me.lblVchrDt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVchrDt.Location = New System.Drawing.Point(194, 20)
        Me.lblVchrDt.Name = "lblVchrDt"
        Me.lblVchrDt.Size = New System.Drawing.Size(37, 15)
        Me.lblVchrDt.TabIndex = 304
        Me.lblVchrDt.Text = "Date"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(443, 62)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(64, 15)
        Me.Label39.TabIndex = 318
        Me.Label39.Text = "City - Pin"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(444, 84)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(48, 15)
        Me.Label40.TabIndex = 319
        Me.Label40.Text = "Phone"
        '
        'lblVchrNo
        '
        Me.lblVchrNo.AutoSize = True
        Me.lblVchrNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVchrNo.Location = New System.Drawing.Point(7, 20)
        Me.lblVchrNo.Name = "lblVchrNo"
        Me.lblVchrNo.Size = New System.Drawing.Size(79, 15)
        Me.lblVchrNo.TabIndex = 321
        Me.lblVchrNo.Text = "Account No"
        '
        'txtCsName
        '
        Me.txtCsName.Location = New System.Drawing.Point(609, 17)
        Me.txtCsName.Name = "txtCsName"
        Me.txtCsName.Size = New System.Drawing.Size(228, 20)
        Me.txtCsName.TabIndex = 3
        '
        'txtCsCode
        '
        Me.txtCsCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCsCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCsCode.Location = New System.Drawing.Point(536, 17)
        Me.txtCsCode.Name = "txtCsCode"
        Me.txtCsCode.Size = New System.Drawing.Size(71, 21)
        Me.txtCsCode.TabIndex = 2
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtSearch)
        Me.TabPage2.Controls.Add(Me.lblSearch)
        Me.TabPage2.Controls.Add(Me.Grid)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(848, 459)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "List of Accounts"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.PapayaWhip
        Me.txtSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.Location = New System.Drawing.Point(548, 6)
        Me.txtSearch.MaxLength = 400
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(294, 21)
        Me.txtSearch.TabIndex = 102
        '
        'lblSearch
        '
        Me.lblSearch.AutoSize = True
        Me.lblSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearch.ForeColor = System.Drawing.Color.Red
        Me.lblSearch.Location = New System.Drawing.Point(482, 6)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(52, 15)
        Me.lblSearch.TabIndex = 103
        Me.lblSearch.Text = "Search"
        '
        'Grid
        '
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Location = New System.Drawing.Point(6, 45)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(836, 407)
        Me.Grid.TabIndex = 0
        '
        'txtCsPin
        '
        Me.txtCsPin.Location = New System.Drawing.Point(307, 123)
        Me.txtCsPin.Name = "txtCsPin"
        Me.txtCsPin.Size = New System.Drawing.Size(98, 20)
        Me.txtCsPin.TabIndex = 314
        '
        'Header
        '
        Me.Header.BackColor = System.Drawing.Color.Maroon
        Me.Header.Controls.Add(Me.HeaderText)
        Me.Header.Location = New System.Drawing.Point(3, 3)
        Me.Header.Name = "Header"
        Me.Header.Size = New System.Drawing.Size(856, 34)
        Me.Header.TabIndex = 301
        '
        'HeaderText
        '
        Me.HeaderText.AutoSize = True
        Me.HeaderText.BackColor = System.Drawing.Color.Maroon
        Me.HeaderText.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderText.ForeColor = System.Drawing.Color.GhostWhite
        Me.HeaderText.Location = New System.Drawing.Point(330, 6)
        Me.HeaderText.Name = "HeaderText"
        Me.HeaderText.Size = New System.Drawing.Size(197, 22)
        Me.HeaderText.TabIndex = 20
        Me.HeaderText.Text = "Loan Account Opening"
        '
        'Column7
        '
        Me.Column7.HeaderText = "Width"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 50
        '
        'Column8
        '
        Me.Column8.HeaderText = "Height"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 50
        '
        'Column6
        '
        Me.Column6.HeaderText = "Length"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 50
        '
        'Column13
        '
        Me.Column13.HeaderText = "/ By"
        Me.Column13.Name = "Column13"
        Me.Column13.Width = 60
        '
        'Column1
        '
        Me.Column1.HeaderText = "Nos"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 50
        '
        'Column10
        '
        Me.Column10.HeaderText = "* By"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 60
        '
        'Column9
        '
        Me.Column9.HeaderText = "Vol Wt."
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 60
        '
        'trnLoanAcc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(873, 540)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "trnLoanAcc"
        Me.Text = "trnGirviLoanAcc"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GrpBank.ResumeLayout(False)
        Me.GrpBank.PerformLayout()
        CType(Me.picItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlModi.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Header.ResumeLayout(False)
        Me.Header.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents pnlModi As System.Windows.Forms.Panel
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdTop As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdBottom As System.Windows.Forms.Button
    Friend WithEvents txtAcNo As System.Windows.Forms.TextBox
    Friend WithEvents txtCsAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtCsCity As System.Windows.Forms.TextBox
    Friend WithEvents txtCsPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtInstt As System.Windows.Forms.TextBox
    Friend WithEvents txtMoneyPaid As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtOpenDate As System.Windows.Forms.TextBox
    Friend WithEvents dtpOpenDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents lblVchrDt As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents lblVchrNo As System.Windows.Forms.Label
    Friend WithEvents txtCsName As System.Windows.Forms.TextBox
    Friend WithEvents txtCsCode As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents txtCsPin As System.Windows.Forms.TextBox
    Friend WithEvents Header As System.Windows.Forms.Panel
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtInstAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTotalAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtItemId As System.Windows.Forms.TextBox
    Friend WithEvents picItem As System.Windows.Forms.PictureBox
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbCB As System.Windows.Forms.ComboBox
    Friend WithEvents GrpBank As System.Windows.Forms.GroupBox
    Friend WithEvents txtChqDt As System.Windows.Forms.TextBox
    Friend WithEvents dtpChqDt As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtChqNo As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents cboBankName As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents HeaderText As System.Windows.Forms.Label
    Friend WithEvents txtFileChg As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
