Partial Class trnMetalTfr
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(trnMetalTfr))
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Panel1 = New System.Windows.Forms.Panel
        DeleteGrid = New System.Windows.Forms.DataGridView
        DataGridViewTextBoxColumn87 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn88 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn89 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn90 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column25 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column26 = New System.Windows.Forms.DataGridViewTextBoxColumn
        pnlModi = New System.Windows.Forms.Panel
        cmdRemove = New System.Windows.Forms.Button
        cmdExit = New System.Windows.Forms.Button
        cmdAdd = New System.Windows.Forms.Button
        cmdPrint = New System.Windows.Forms.Button
        cmdSave = New System.Windows.Forms.Button
        cmdDelete = New System.Windows.Forms.Button
        cmdEdit = New System.Windows.Forms.Button
        cmdTop = New System.Windows.Forms.Button
        cmdPrevious = New System.Windows.Forms.Button
        cmdNext = New System.Windows.Forms.Button
        cmdBottom = New System.Windows.Forms.Button
        ItemGrid = New JalriVia.DGVControl
        Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column4 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn85 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn86 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column21 = New System.Windows.Forms.DataGridViewTextBoxColumn
        txtCsCode = New System.Windows.Forms.TextBox
        txtCsName = New System.Windows.Forms.TextBox
        Label40 = New System.Windows.Forms.Label
        Label39 = New System.Windows.Forms.Label
        Label37 = New System.Windows.Forms.Label
        txtVoucherDate = New System.Windows.Forms.TextBox
        Label36 = New System.Windows.Forms.Label
        txtPcs = New System.Windows.Forms.TextBox
        txtCsPhone = New System.Windows.Forms.TextBox
        Label22 = New System.Windows.Forms.Label
        txtCsPin = New System.Windows.Forms.TextBox
        Label21 = New System.Windows.Forms.Label
        txtCsCity = New System.Windows.Forms.TextBox
        txtItems = New System.Windows.Forms.TextBox
        txtCsAddress = New System.Windows.Forms.TextBox
        Header = New System.Windows.Forms.Panel
        HeaderText = New System.Windows.Forms.Label
        dtpVoucherDate = New System.Windows.Forms.DateTimePicker
        txtVoucherNo = New System.Windows.Forms.TextBox
        lblVchrDt = New System.Windows.Forms.Label
        lblVchrNo = New System.Windows.Forms.Label
        Label8 = New System.Windows.Forms.Label
        txtGross = New System.Windows.Forms.TextBox
        DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn
        NetSCp = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column42 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column50 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column43 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column52 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column53 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column55 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column51 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column56 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column47 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column54 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column46 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column44 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn43 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column45 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn44 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn71 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn45 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn72 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn70 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn73 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn69 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn66 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn68 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn67 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn74 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column41 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn75 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn83 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn76 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn84 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn82 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column76 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn81 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn77 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn80 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn78 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn65 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn79 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn52 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn64 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn53 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn51 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn54 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn50 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn46 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn49 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn47 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn55 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn48 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn56 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn57 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn63 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn62 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn58 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn61 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn59 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn60 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column49 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn
        DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Column77 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Panel1.SuspendLayout()
        CType(DeleteGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        pnlModi.SuspendLayout()
        CType(ItemGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Header.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle1
        DataGridViewTextBoxColumn10.HeaderText = "MRP"
        DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        DataGridViewTextBoxColumn10.Width = 70
        '
        'Panel1
        '
        Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Panel1.Controls.Add(Me.DeleteGrid)
        Panel1.Controls.Add(Me.pnlModi)
        Panel1.Controls.Add(Me.ItemGrid)
        Panel1.Controls.Add(Me.txtCsCode)
        Panel1.Controls.Add(Me.txtCsName)
        Panel1.Controls.Add(Me.Label40)
        Panel1.Controls.Add(Me.Label39)
        Panel1.Controls.Add(Me.Label37)
        Panel1.Controls.Add(Me.txtVoucherDate)
        Panel1.Controls.Add(Me.Label36)
        Panel1.Controls.Add(Me.txtPcs)
        Panel1.Controls.Add(Me.txtCsPhone)
        Panel1.Controls.Add(Me.Label22)
        Panel1.Controls.Add(Me.txtCsPin)
        Panel1.Controls.Add(Me.Label21)
        Panel1.Controls.Add(Me.txtCsCity)
        Panel1.Controls.Add(Me.txtItems)
        Panel1.Controls.Add(Me.txtCsAddress)
        Panel1.Controls.Add(Me.Header)
        Panel1.Controls.Add(Me.dtpVoucherDate)
        Panel1.Controls.Add(Me.txtVoucherNo)
        Panel1.Controls.Add(Me.lblVchrDt)
        Panel1.Controls.Add(Me.lblVchrNo)
        Panel1.Controls.Add(Me.Label8)
        Panel1.Controls.Add(Me.txtGross)
        Panel1.Location = New System.Drawing.Point(4, 4)
        Panel1.Name = "Panel1"
        Panel1.Size = New System.Drawing.Size(809, 464)
        Panel1.TabIndex = 550
        '
        'DeleteGrid
        '
        Me.DeleteGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DeleteGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {DataGridViewTextBoxColumn87, DataGridViewTextBoxColumn88, DataGridViewTextBoxColumn89, DataGridViewTextBoxColumn90, Column22, Column23, Column24, Column25, Column26})
        Me.DeleteGrid.Location = New System.Drawing.Point(13, 394)
        Me.DeleteGrid.Name = "DeleteGrid"
        Me.DeleteGrid.Size = New System.Drawing.Size(78, 65)
        Me.DeleteGrid.TabIndex = 552
        Me.DeleteGrid.Visible = False
        '
        'DataGridViewTextBoxColumn87
        '
        DataGridViewTextBoxColumn87.HeaderText = "ItmCode"
        DataGridViewTextBoxColumn87.Name = "DataGridViewTextBoxColumn87"
        '
        'DataGridViewTextBoxColumn88
        '
        DataGridViewTextBoxColumn88.HeaderText = "Pcs"
        DataGridViewTextBoxColumn88.Name = "DataGridViewTextBoxColumn88"
        '
        'DataGridViewTextBoxColumn89
        '
        DataGridViewTextBoxColumn89.HeaderText = "Wt"
        DataGridViewTextBoxColumn89.Name = "DataGridViewTextBoxColumn89"
        '
        'DataGridViewTextBoxColumn90
        '
        DataGridViewTextBoxColumn90.HeaderText = "PureWt"
        DataGridViewTextBoxColumn90.Name = "DataGridViewTextBoxColumn90"
        '
        'Column22
        '
        Column22.HeaderText = "SrlNo"
        Column22.Name = "Column22"
        '
        'Column23
        '
        Column23.HeaderText = "BatchWt"
        Column23.Name = "Column23"
        '
        'Column24
        '
        Column24.HeaderText = "BatchPureWt"
        Column24.Name = "Column24"
        '
        'Column25
        '
        Column25.HeaderText = "BatchQty"
        Column25.Name = "Column25"
        '
        'Column26
        '
        Column26.HeaderText = "BtId"
        Column26.Name = "Column26"
        '
        'pnlModi
        '
        Me.pnlModi.Controls.Add(Me.cmdRemove)
        Me.pnlModi.Controls.Add(Me.cmdExit)
        Me.pnlModi.Controls.Add(Me.cmdAdd)
        Me.pnlModi.Controls.Add(Me.cmdPrint)
        Me.pnlModi.Controls.Add(Me.cmdSave)
        Me.pnlModi.Controls.Add(Me.cmdDelete)
        Me.pnlModi.Controls.Add(Me.cmdEdit)
        Me.pnlModi.Controls.Add(Me.cmdTop)
        Me.pnlModi.Controls.Add(Me.cmdPrevious)
        Me.pnlModi.Controls.Add(Me.cmdNext)
        Me.pnlModi.Controls.Add(Me.cmdBottom)
        Me.pnlModi.Location = New System.Drawing.Point(99, 408)
        Me.pnlModi.Name = "pnlModi"
        Me.pnlModi.Size = New System.Drawing.Size(602, 51)
        Me.pnlModi.TabIndex = 522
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
        Me.cmdRemove.TabIndex = 34
        Me.cmdRemove.Text = "&Remove Item"
        Me.cmdRemove.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRemove.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdExit.Location = New System.Drawing.Point(544, 5)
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
        Me.cmdSave.TabIndex = 16
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.Image = CType(resources.GetObject("cmdDelete.Image"), System.Drawing.Image)
        Me.cmdDelete.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdDelete.Location = New System.Drawing.Point(274, 5)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(55, 43)
        Me.cmdDelete.TabIndex = 19
        Me.cmdDelete.Text = "&Delete"
        Me.cmdDelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.Image = CType(resources.GetObject("cmdEdit.Image"), System.Drawing.Image)
        Me.cmdEdit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdEdit.Location = New System.Drawing.Point(220, 5)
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
        Me.cmdTop.Location = New System.Drawing.Point(328, 5)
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
        Me.cmdPrevious.Location = New System.Drawing.Point(382, 5)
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
        Me.cmdNext.Location = New System.Drawing.Point(436, 5)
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
        Me.cmdBottom.Location = New System.Drawing.Point(490, 5)
        Me.cmdBottom.Name = "cmdBottom"
        Me.cmdBottom.Size = New System.Drawing.Size(55, 43)
        Me.cmdBottom.TabIndex = 23
        Me.cmdBottom.Text = "Bottom"
        Me.cmdBottom.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdBottom.UseVisualStyleBackColor = True
        '
        'ItemGrid
        '
        Me.ItemGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Column1, Column2, Column4, Column14, Column3, Column5, Column8, Column13, Column6, Column10, Column7, Column9, DataGridViewTextBoxColumn85, DataGridViewTextBoxColumn86, Column19, Column20, Column21})
        Me.ItemGrid.Location = New System.Drawing.Point(3, 126)
        Me.ItemGrid.Name = "ItemGrid"
        Me.ItemGrid.Size = New System.Drawing.Size(803, 250)
        Me.ItemGrid.TabIndex = 530
        '
        'Column1
        '
        Column1.HeaderText = "Item Name"
        Column1.Name = "Column1"
        Column1.Width = 160
        '
        'Column2
        '
        Column2.HeaderText = "Unit"
        Column2.Name = "Column2"
        Column2.Width = 60
        '
        'Column4
        '
        Column4.HeaderText = "Metal"
        Column4.Items.AddRange(New Object() {"GOLD", "SILVER", "Others"})
        Column4.Name = "Column4"
        Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Column4.Width = 70
        '
        'Column14
        '
        Column14.HeaderText = "Quantity"
        Column14.Name = "Column14"
        Column14.Width = 50
        '
        'Column3
        '
        Column3.HeaderText = "Weight"
        Column3.Name = "Column3"
        Column3.Width = 50
        '
        'Column5
        '
        Column5.HeaderText = "Purity%"
        Column5.Name = "Column5"
        Column5.Width = 50
        '
        'Column8
        '
        Column8.HeaderText = "Wstg%"
        Column8.Name = "Column8"
        Column8.Width = 50
        '
        'Column13
        '
        Column13.HeaderText = "PureWt"
        Column13.Name = "Column13"
        Column13.Width = 65
        '
        'Column6
        '
        Column6.HeaderText = "Rate"
        Column6.Name = "Column6"
        Column6.Width = 65
        '
        'Column10
        '
        Column10.HeaderText = "PerGm"
        Column10.Name = "Column10"
        Column10.Width = 50
        '
        'Column7
        '
        Column7.HeaderText = "Amount"
        Column7.Name = "Column7"
        Column7.Width = 75
        '
        'Column9
        '
        Column9.HeaderText = "ICode"
        Column9.Name = "Column9"
        Column9.Visible = False
        '
        'DataGridViewTextBoxColumn85
        '
        DataGridViewTextBoxColumn85.HeaderText = "BtId"
        DataGridViewTextBoxColumn85.Name = "DataGridViewTextBoxColumn85"
        DataGridViewTextBoxColumn85.Visible = False
        '
        'DataGridViewTextBoxColumn86
        '
        DataGridViewTextBoxColumn86.HeaderText = "CP"
        DataGridViewTextBoxColumn86.Name = "DataGridViewTextBoxColumn86"
        DataGridViewTextBoxColumn86.Visible = False
        '
        'Column19
        '
        Column19.HeaderText = "BPureWt"
        Column19.Name = "Column19"
        Column19.Visible = False
        '
        'Column20
        '
        Column20.HeaderText = "BWT"
        Column20.Name = "Column20"
        Column20.Visible = False
        '
        'Column21
        '
        Column21.HeaderText = "BQty"
        Column21.Name = "Column21"
        Column21.Visible = False
        '
        'txtCsCode
        '
        Me.txtCsCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCsCode.Location = New System.Drawing.Point(499, 31)
        Me.txtCsCode.Name = "txtCsCode"
        Me.txtCsCode.Size = New System.Drawing.Size(71, 21)
        Me.txtCsCode.TabIndex = 3
        '
        'txtCsName
        '
        Me.txtCsName.Location = New System.Drawing.Point(572, 31)
        Me.txtCsName.Name = "txtCsName"
        Me.txtCsName.Size = New System.Drawing.Size(228, 20)
        Me.txtCsName.TabIndex = 4
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(414, 98)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(48, 15)
        Me.Label40.TabIndex = 309
        Me.Label40.Text = "Phone"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(413, 76)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(64, 15)
        Me.Label39.TabIndex = 308
        Me.Label39.Text = "City - Pin"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(413, 54)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(58, 15)
        Me.Label37.TabIndex = 307
        Me.Label37.Text = "Address"
        '
        'txtVoucherDate
        '
        Me.txtVoucherDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVoucherDate.Location = New System.Drawing.Point(237, 36)
        Me.txtVoucherDate.Name = "txtVoucherDate"
        Me.txtVoucherDate.Size = New System.Drawing.Size(83, 21)
        Me.txtVoucherDate.TabIndex = 1
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(413, 32)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(80, 15)
        Me.Label36.TabIndex = 306
        Me.Label36.Text = "Transfer To"
        '
        'txtPcs
        '
        Me.txtPcs.BackColor = System.Drawing.Color.White
        Me.txtPcs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPcs.Location = New System.Drawing.Point(455, 383)
        Me.txtPcs.Name = "txtPcs"
        Me.txtPcs.ReadOnly = True
        Me.txtPcs.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPcs.Size = New System.Drawing.Size(65, 21)
        Me.txtPcs.TabIndex = 334
        Me.txtPcs.Text = "0"
        '
        'txtCsPhone
        '
        Me.txtCsPhone.Location = New System.Drawing.Point(499, 98)
        Me.txtCsPhone.Name = "txtCsPhone"
        Me.txtCsPhone.Size = New System.Drawing.Size(301, 20)
        Me.txtCsPhone.TabIndex = 8
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(373, 383)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(70, 15)
        Me.Label22.TabIndex = 335
        Me.Label22.Text = "Total Pcs."
        '
        'txtCsPin
        '
        Me.txtCsPin.Location = New System.Drawing.Point(702, 76)
        Me.txtCsPin.Name = "txtCsPin"
        Me.txtCsPin.Size = New System.Drawing.Size(98, 20)
        Me.txtCsPin.TabIndex = 7
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(224, 383)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(78, 15)
        Me.Label21.TabIndex = 332
        Me.Label21.Text = "Total Items"
        '
        'txtCsCity
        '
        Me.txtCsCity.Location = New System.Drawing.Point(499, 76)
        Me.txtCsCity.Name = "txtCsCity"
        Me.txtCsCity.Size = New System.Drawing.Size(146, 20)
        Me.txtCsCity.TabIndex = 6
        '
        'txtItems
        '
        Me.txtItems.BackColor = System.Drawing.Color.White
        Me.txtItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItems.Location = New System.Drawing.Point(302, 383)
        Me.txtItems.Name = "txtItems"
        Me.txtItems.ReadOnly = True
        Me.txtItems.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtItems.Size = New System.Drawing.Size(65, 21)
        Me.txtItems.TabIndex = 333
        Me.txtItems.Text = "0"
        '
        'txtCsAddress
        '
        Me.txtCsAddress.Location = New System.Drawing.Point(499, 54)
        Me.txtCsAddress.Name = "txtCsAddress"
        Me.txtCsAddress.Size = New System.Drawing.Size(301, 20)
        Me.txtCsAddress.TabIndex = 5
        '
        'Header
        '
        Me.Header.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Header.Controls.Add(Me.HeaderText)
        Me.Header.Location = New System.Drawing.Point(-1, 3)
        Me.Header.Name = "Header"
        Me.Header.Size = New System.Drawing.Size(809, 26)
        Me.Header.TabIndex = 300
        '
        'HeaderText
        '
        Me.HeaderText.AutoSize = True
        Me.HeaderText.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderText.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.HeaderText.Location = New System.Drawing.Point(328, 2)
        Me.HeaderText.Name = "HeaderText"
        Me.HeaderText.Size = New System.Drawing.Size(133, 22)
        Me.HeaderText.TabIndex = 16
        Me.HeaderText.Text = "Stock Transfer"
        '
        'dtpVoucherDate
        '
        Me.dtpVoucherDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpVoucherDate.Location = New System.Drawing.Point(320, 36)
        Me.dtpVoucherDate.Name = "dtpVoucherDate"
        Me.dtpVoucherDate.Size = New System.Drawing.Size(20, 21)
        Me.dtpVoucherDate.TabIndex = 2
        '
        'txtVoucherNo
        '
        Me.txtVoucherNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVoucherNo.Location = New System.Drawing.Point(100, 36)
        Me.txtVoucherNo.Name = "txtVoucherNo"
        Me.txtVoucherNo.Size = New System.Drawing.Size(85, 21)
        Me.txtVoucherNo.TabIndex = 0
        '
        'lblVchrDt
        '
        Me.lblVchrDt.AutoSize = True
        Me.lblVchrDt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVchrDt.Location = New System.Drawing.Point(189, 36)
        Me.lblVchrDt.Name = "lblVchrDt"
        Me.lblVchrDt.Size = New System.Drawing.Size(37, 15)
        Me.lblVchrDt.TabIndex = 298
        Me.lblVchrDt.Text = "Date"
        '
        'lblVchrNo
        '
        Me.lblVchrNo.AutoSize = True
        Me.lblVchrNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVchrNo.Location = New System.Drawing.Point(10, 36)
        Me.lblVchrNo.Name = "lblVchrNo"
        Me.lblVchrNo.Size = New System.Drawing.Size(81, 15)
        Me.lblVchrNo.TabIndex = 296
        Me.lblVchrNo.Text = "Voucher No"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(603, 385)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 15)
        Me.Label8.TabIndex = 308
        Me.Label8.Text = "Gross Total"
        '
        'txtGross
        '
        Me.txtGross.BackColor = System.Drawing.Color.White
        Me.txtGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGross.Location = New System.Drawing.Point(695, 382)
        Me.txtGross.Name = "txtGross"
        Me.txtGross.ReadOnly = True
        Me.txtGross.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtGross.Size = New System.Drawing.Size(108, 21)
        Me.txtGross.TabIndex = 9
        Me.txtGross.Text = "0"
        '
        'DataGridViewTextBoxColumn11
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle11
        DataGridViewTextBoxColumn11.HeaderText = "Rate"
        DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        DataGridViewTextBoxColumn11.Width = 70
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle12
        DataGridViewTextBoxColumn9.HeaderText = "Free"
        DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        DataGridViewTextBoxColumn9.Width = 55
        '
        'DataGridViewTextBoxColumn12
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle13
        DataGridViewTextBoxColumn12.HeaderText = "Total"
        DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        DataGridViewTextBoxColumn12.Width = 80
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle32
        DataGridViewTextBoxColumn8.HeaderText = "Qty"
        DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        DataGridViewTextBoxColumn8.Width = 60
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewTextBoxColumn2.HeaderText = "Name"
        DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        DataGridViewTextBoxColumn2.Width = 180
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewTextBoxColumn7.HeaderText = "Batch"
        DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        DataGridViewTextBoxColumn7.Width = 90
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewTextBoxColumn3.HeaderText = "Packing"
        DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        DataGridViewTextBoxColumn3.Width = 75
        '
        'DataGridViewTextBoxColumn13
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle33
        DataGridViewTextBoxColumn13.HeaderText = "NetAmount"
        DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        DataGridViewTextBoxColumn13.Width = 80
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewTextBoxColumn4.HeaderText = "Company"
        DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn14
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle14
        DataGridViewTextBoxColumn14.HeaderText = "Dis%"
        DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        DataGridViewTextBoxColumn14.Width = 55
        '
        'DataGridViewTextBoxColumn40
        '
        DataGridViewTextBoxColumn40.HeaderText = "SQty"
        DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        DataGridViewTextBoxColumn40.Visible = False
        DataGridViewTextBoxColumn40.Width = 40
        '
        'DataGridViewTextBoxColumn15
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle15
        DataGridViewTextBoxColumn15.HeaderText = "Disc2"
        DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        DataGridViewTextBoxColumn15.Width = 55
        '
        'DataGridViewTextBoxColumn41
        '
        DataGridViewTextBoxColumn41.HeaderText = "SScm"
        DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        DataGridViewTextBoxColumn41.Visible = False
        DataGridViewTextBoxColumn41.Width = 40
        '
        'DataGridViewTextBoxColumn39
        '
        DataGridViewTextBoxColumn39.HeaderText = "Conv"
        DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        DataGridViewTextBoxColumn39.Visible = False
        DataGridViewTextBoxColumn39.Width = 40
        '
        'DataGridViewTextBoxColumn42
        '
        DataGridViewTextBoxColumn42.HeaderText = "FRS"
        DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        DataGridViewTextBoxColumn42.Visible = False
        DataGridViewTextBoxColumn42.Width = 20
        '
        'DataGridViewTextBoxColumn38
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn38.DefaultCellStyle = DataGridViewCellStyle16
        DataGridViewTextBoxColumn38.HeaderText = "C P"
        DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        DataGridViewTextBoxColumn38.Width = 70
        '
        'DataGridViewTextBoxColumn17
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle34
        DataGridViewTextBoxColumn17.HeaderText = "Exc%"
        DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        DataGridViewTextBoxColumn17.Width = 55
        '
        'DataGridViewTextBoxColumn37
        '
        DataGridViewTextBoxColumn37.HeaderText = "Remark"
        DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        '
        'DataGridViewTextBoxColumn18
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle35
        DataGridViewTextBoxColumn18.HeaderText = "Tax%"
        DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        DataGridViewTextBoxColumn18.Width = 55
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewTextBoxColumn1.HeaderText = "Code"
        DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        DataGridViewTextBoxColumn1.Width = 120
        '
        'DataGridViewTextBoxColumn36
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn36.DefaultCellStyle = DataGridViewCellStyle17
        DataGridViewTextBoxColumn36.HeaderText = "Sur%"
        DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        DataGridViewTextBoxColumn36.Width = 55
        '
        'DataGridViewTextBoxColumn31
        '
        DataGridViewTextBoxColumn31.HeaderText = "SQty"
        DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        DataGridViewTextBoxColumn31.Visible = False
        DataGridViewTextBoxColumn31.Width = 40
        '
        'NetSCp
        '
        NetSCp.HeaderText = "NetSCp"
        NetSCp.Name = "NetSCp"
        NetSCp.Visible = False
        '
        'DataGridViewTextBoxColumn33
        '
        DataGridViewTextBoxColumn33.HeaderText = "SScm"
        DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        DataGridViewTextBoxColumn33.Visible = False
        DataGridViewTextBoxColumn33.Width = 40
        '
        'DataGridViewTextBoxColumn30
        '
        DataGridViewTextBoxColumn30.HeaderText = "Conv"
        DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        DataGridViewTextBoxColumn30.Visible = False
        DataGridViewTextBoxColumn30.Width = 40
        '
        'DataGridViewTextBoxColumn34
        '
        DataGridViewTextBoxColumn34.HeaderText = "FRS"
        DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        DataGridViewTextBoxColumn34.Visible = False
        DataGridViewTextBoxColumn34.Width = 20
        '
        'DataGridViewTextBoxColumn29
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn29.DefaultCellStyle = DataGridViewCellStyle18
        DataGridViewTextBoxColumn29.HeaderText = "C P"
        DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        DataGridViewTextBoxColumn29.Width = 70
        '
        'Column42
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Column42.DefaultCellStyle = DataGridViewCellStyle19
        Column42.HeaderText = "Exc%"
        Column42.Name = "Column42"
        Column42.Width = 55
        '
        'Column50
        '
        Column50.HeaderText = "Remark"
        Column50.Name = "Column50"
        '
        'DataGridViewTextBoxColumn27
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn27.DefaultCellStyle = DataGridViewCellStyle20
        DataGridViewTextBoxColumn27.HeaderText = "Tax%"
        DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        DataGridViewTextBoxColumn27.Width = 55
        '
        'DataGridViewTextBoxColumn35
        '
        DataGridViewTextBoxColumn35.HeaderText = "BatchID"
        DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        DataGridViewTextBoxColumn35.Visible = False
        DataGridViewTextBoxColumn35.Width = 10
        '
        'DataGridViewTextBoxColumn32
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn32.DefaultCellStyle = DataGridViewCellStyle21
        DataGridViewTextBoxColumn32.HeaderText = "Sur%"
        DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        DataGridViewTextBoxColumn32.Width = 55
        '
        'Column43
        '
        Column43.HeaderText = "ScmPer"
        Column43.Name = "Column43"
        Column43.Visible = False
        '
        'Column52
        '
        Column52.HeaderText = "OrderNo"
        Column52.Name = "Column52"
        Column52.Visible = False
        '
        'Column53
        '
        Column53.HeaderText = "CloBal"
        Column53.Name = "Column53"
        Column53.Visible = False
        '
        'Column55
        '
        Column55.HeaderText = "AIOCDCode"
        Column55.Name = "Column55"
        Column55.Visible = False
        '
        'Column51
        '
        Column51.HeaderText = "ChallanNo"
        Column51.Name = "Column51"
        Column51.Visible = False
        '
        'Column56
        '
        Column56.HeaderText = "ChallanRecNo"
        Column56.Name = "Column56"
        Column56.Visible = False
        '
        'Column47
        '
        Column47.HeaderText = "ClaimAmt"
        Column47.Name = "Column47"
        Column47.Visible = False
        '
        'Column54
        '
        Column54.HeaderText = "TotDis"
        Column54.Name = "Column54"
        Column54.Visible = False
        '
        'Column46
        '
        Column46.HeaderText = "ClaimPer"
        Column46.Name = "Column46"
        Column46.Visible = False
        '
        'Column44
        '
        Column44.HeaderText = "RecNos"
        Column44.Name = "Column44"
        Column44.Visible = False
        '
        'DataGridViewTextBoxColumn43
        '
        DataGridViewTextBoxColumn43.HeaderText = "BatchID"
        DataGridViewTextBoxColumn43.Name = "DataGridViewTextBoxColumn43"
        DataGridViewTextBoxColumn43.Visible = False
        DataGridViewTextBoxColumn43.Width = 10
        '
        'Column45
        '
        Column45.HeaderText = "ItmType"
        Column45.Name = "Column45"
        Column45.Visible = False
        '
        'DataGridViewTextBoxColumn44
        '
        DataGridViewTextBoxColumn44.HeaderText = "ScmPer"
        DataGridViewTextBoxColumn44.Name = "DataGridViewTextBoxColumn44"
        DataGridViewTextBoxColumn44.Visible = False
        '
        'DataGridViewTextBoxColumn71
        '
        DataGridViewTextBoxColumn71.HeaderText = "SScm"
        DataGridViewTextBoxColumn71.Name = "DataGridViewTextBoxColumn71"
        DataGridViewTextBoxColumn71.Visible = False
        DataGridViewTextBoxColumn71.Width = 40
        '
        'DataGridViewTextBoxColumn45
        '
        DataGridViewTextBoxColumn45.HeaderText = "CloBal"
        DataGridViewTextBoxColumn45.Name = "DataGridViewTextBoxColumn45"
        DataGridViewTextBoxColumn45.Visible = False
        '
        'DataGridViewTextBoxColumn72
        '
        DataGridViewTextBoxColumn72.HeaderText = "FRS"
        DataGridViewTextBoxColumn72.Name = "DataGridViewTextBoxColumn72"
        DataGridViewTextBoxColumn72.Visible = False
        DataGridViewTextBoxColumn72.Width = 20
        '
        'DataGridViewTextBoxColumn70
        '
        DataGridViewTextBoxColumn70.HeaderText = "SQty"
        DataGridViewTextBoxColumn70.Name = "DataGridViewTextBoxColumn70"
        DataGridViewTextBoxColumn70.Visible = False
        DataGridViewTextBoxColumn70.Width = 40
        '
        'DataGridViewTextBoxColumn73
        '
        DataGridViewTextBoxColumn73.HeaderText = "BatchID"
        DataGridViewTextBoxColumn73.Name = "DataGridViewTextBoxColumn73"
        DataGridViewTextBoxColumn73.Visible = False
        DataGridViewTextBoxColumn73.Width = 10
        '
        'DataGridViewTextBoxColumn69
        '
        DataGridViewTextBoxColumn69.HeaderText = "Conv"
        DataGridViewTextBoxColumn69.Name = "DataGridViewTextBoxColumn69"
        DataGridViewTextBoxColumn69.Visible = False
        DataGridViewTextBoxColumn69.Width = 40
        '
        'DataGridViewTextBoxColumn66
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn66.DefaultCellStyle = DataGridViewCellStyle22
        DataGridViewTextBoxColumn66.HeaderText = "Tax%"
        DataGridViewTextBoxColumn66.Name = "DataGridViewTextBoxColumn66"
        DataGridViewTextBoxColumn66.Width = 55
        '
        'DataGridViewTextBoxColumn68
        '
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn68.DefaultCellStyle = DataGridViewCellStyle38
        DataGridViewTextBoxColumn68.HeaderText = "C P"
        DataGridViewTextBoxColumn68.Name = "DataGridViewTextBoxColumn68"
        DataGridViewTextBoxColumn68.Width = 80
        '
        'DataGridViewTextBoxColumn67
        '
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn67.DefaultCellStyle = DataGridViewCellStyle39
        DataGridViewTextBoxColumn67.HeaderText = "Sur%"
        DataGridViewTextBoxColumn67.Name = "DataGridViewTextBoxColumn67"
        DataGridViewTextBoxColumn67.Width = 55
        '
        'DataGridViewTextBoxColumn74
        '
        DataGridViewTextBoxColumn74.HeaderText = "OldCp"
        DataGridViewTextBoxColumn74.Name = "DataGridViewTextBoxColumn74"
        DataGridViewTextBoxColumn74.Visible = False
        DataGridViewTextBoxColumn74.Width = 20
        '
        'Column41
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Column41.DefaultCellStyle = DataGridViewCellStyle23
        Column41.HeaderText = "S P"
        Column41.Name = "Column41"
        Column41.Width = 80
        '
        'DataGridViewTextBoxColumn75
        '
        DataGridViewTextBoxColumn75.HeaderText = "ScmPer"
        DataGridViewTextBoxColumn75.Name = "DataGridViewTextBoxColumn75"
        DataGridViewTextBoxColumn75.Visible = False
        '
        'DataGridViewTextBoxColumn83
        '
        DataGridViewTextBoxColumn83.HeaderText = "CloBal"
        DataGridViewTextBoxColumn83.Name = "DataGridViewTextBoxColumn83"
        DataGridViewTextBoxColumn83.Visible = False
        '
        'DataGridViewTextBoxColumn76
        '
        DataGridViewTextBoxColumn76.HeaderText = "ChallanCno"
        DataGridViewTextBoxColumn76.Name = "DataGridViewTextBoxColumn76"
        DataGridViewTextBoxColumn76.Visible = False
        '
        'DataGridViewTextBoxColumn84
        '
        DataGridViewTextBoxColumn84.HeaderText = "TotDis"
        DataGridViewTextBoxColumn84.Name = "DataGridViewTextBoxColumn84"
        DataGridViewTextBoxColumn84.Visible = False
        '
        'DataGridViewTextBoxColumn82
        '
        DataGridViewTextBoxColumn82.HeaderText = "RecNos"
        DataGridViewTextBoxColumn82.Name = "DataGridViewTextBoxColumn82"
        DataGridViewTextBoxColumn82.Visible = False
        '
        'Column76
        '
        Column76.HeaderText = "OVCode"
        Column76.Name = "Column76"
        '
        'DataGridViewTextBoxColumn81
        '
        DataGridViewTextBoxColumn81.HeaderText = "SplRate"
        DataGridViewTextBoxColumn81.Name = "DataGridViewTextBoxColumn81"
        DataGridViewTextBoxColumn81.Visible = False
        '
        'DataGridViewTextBoxColumn77
        '
        DataGridViewTextBoxColumn77.HeaderText = "OrdNo"
        DataGridViewTextBoxColumn77.Name = "DataGridViewTextBoxColumn77"
        DataGridViewTextBoxColumn77.Visible = False
        '
        'DataGridViewTextBoxColumn80
        '
        DataGridViewTextBoxColumn80.HeaderText = "RateC"
        DataGridViewTextBoxColumn80.Name = "DataGridViewTextBoxColumn80"
        DataGridViewTextBoxColumn80.Visible = False
        '
        'DataGridViewTextBoxColumn78
        '
        DataGridViewTextBoxColumn78.HeaderText = "RateA"
        DataGridViewTextBoxColumn78.Name = "DataGridViewTextBoxColumn78"
        DataGridViewTextBoxColumn78.Visible = False
        '
        'DataGridViewTextBoxColumn65
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn65.DefaultCellStyle = DataGridViewCellStyle24
        DataGridViewTextBoxColumn65.HeaderText = "Total"
        DataGridViewTextBoxColumn65.Name = "DataGridViewTextBoxColumn65"
        DataGridViewTextBoxColumn65.Width = 80
        '
        'DataGridViewTextBoxColumn79
        '
        DataGridViewTextBoxColumn79.HeaderText = "RateB"
        DataGridViewTextBoxColumn79.Name = "DataGridViewTextBoxColumn79"
        DataGridViewTextBoxColumn79.Visible = False
        '
        'DataGridViewTextBoxColumn52
        '
        DataGridViewTextBoxColumn52.HeaderText = "OrderNo"
        DataGridViewTextBoxColumn52.Name = "DataGridViewTextBoxColumn52"
        DataGridViewTextBoxColumn52.Visible = False
        '
        'DataGridViewTextBoxColumn64
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn64.DefaultCellStyle = DataGridViewCellStyle25
        DataGridViewTextBoxColumn64.HeaderText = "Exc%"
        DataGridViewTextBoxColumn64.Name = "DataGridViewTextBoxColumn64"
        DataGridViewTextBoxColumn64.Width = 55
        '
        'DataGridViewTextBoxColumn53
        '
        DataGridViewTextBoxColumn53.HeaderText = "AIOCDCode"
        DataGridViewTextBoxColumn53.Name = "DataGridViewTextBoxColumn53"
        DataGridViewTextBoxColumn53.Visible = False
        '
        'DataGridViewTextBoxColumn51
        '
        DataGridViewTextBoxColumn51.HeaderText = "ChallanNo"
        DataGridViewTextBoxColumn51.Name = "DataGridViewTextBoxColumn51"
        DataGridViewTextBoxColumn51.Visible = False
        '
        'DataGridViewTextBoxColumn54
        '
        DataGridViewTextBoxColumn54.HeaderText = "ChallanRecNo"
        DataGridViewTextBoxColumn54.Name = "DataGridViewTextBoxColumn54"
        DataGridViewTextBoxColumn54.Visible = False
        '
        'DataGridViewTextBoxColumn50
        '
        DataGridViewTextBoxColumn50.HeaderText = "ClaimAmt"
        DataGridViewTextBoxColumn50.Name = "DataGridViewTextBoxColumn50"
        DataGridViewTextBoxColumn50.Visible = False
        '
        'DataGridViewTextBoxColumn46
        '
        DataGridViewTextBoxColumn46.HeaderText = "TotDis"
        DataGridViewTextBoxColumn46.Name = "DataGridViewTextBoxColumn46"
        DataGridViewTextBoxColumn46.Visible = False
        '
        'DataGridViewTextBoxColumn49
        '
        DataGridViewTextBoxColumn49.HeaderText = "ClaimPer"
        DataGridViewTextBoxColumn49.Name = "DataGridViewTextBoxColumn49"
        DataGridViewTextBoxColumn49.Visible = False
        '
        'DataGridViewTextBoxColumn47
        '
        DataGridViewTextBoxColumn47.HeaderText = "RecNos"
        DataGridViewTextBoxColumn47.Name = "DataGridViewTextBoxColumn47"
        DataGridViewTextBoxColumn47.Visible = False
        '
        'DataGridViewTextBoxColumn55
        '
        DataGridViewTextBoxColumn55.HeaderText = "NetSCp"
        DataGridViewTextBoxColumn55.Name = "DataGridViewTextBoxColumn55"
        DataGridViewTextBoxColumn55.Visible = False
        '
        'DataGridViewTextBoxColumn48
        '
        DataGridViewTextBoxColumn48.HeaderText = "ItmType"
        DataGridViewTextBoxColumn48.Name = "DataGridViewTextBoxColumn48"
        DataGridViewTextBoxColumn48.Visible = False
        '
        'DataGridViewTextBoxColumn56
        '
        DataGridViewTextBoxColumn56.HeaderText = "Code"
        DataGridViewTextBoxColumn56.Name = "DataGridViewTextBoxColumn56"
        DataGridViewTextBoxColumn56.Width = 120
        '
        'Column18
        '
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Column18.DefaultCellStyle = DataGridViewCellStyle36
        Column18.HeaderText = "Rate"
        Column18.Name = "Column18"
        Column18.Width = 75
        '
        'DataGridViewTextBoxColumn57
        '
        DataGridViewTextBoxColumn57.HeaderText = "Name"
        DataGridViewTextBoxColumn57.Name = "DataGridViewTextBoxColumn57"
        DataGridViewTextBoxColumn57.Width = 180
        '
        'DataGridViewTextBoxColumn63
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn63.DefaultCellStyle = DataGridViewCellStyle37
        DataGridViewTextBoxColumn63.HeaderText = "Dis%"
        DataGridViewTextBoxColumn63.Name = "DataGridViewTextBoxColumn63"
        DataGridViewTextBoxColumn63.Width = 55
        '
        'DataGridViewTextBoxColumn62
        '
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn62.DefaultCellStyle = DataGridViewCellStyle40
        DataGridViewTextBoxColumn62.HeaderText = "MRP"
        DataGridViewTextBoxColumn62.Name = "DataGridViewTextBoxColumn62"
        DataGridViewTextBoxColumn62.Width = 75
        '
        'Column12
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Column12.DefaultCellStyle = DataGridViewCellStyle41
        Column12.HeaderText = "Disc2"
        Column12.Name = "Column12"
        Column12.Width = 55
        '
        'Column11
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Column11.DefaultCellStyle = DataGridViewCellStyle26
        Column11.HeaderText = "Free"
        Column11.Name = "Column11"
        Column11.Width = 55
        '
        'DataGridViewTextBoxColumn58
        '
        DataGridViewTextBoxColumn58.HeaderText = "Packing"
        DataGridViewTextBoxColumn58.Name = "DataGridViewTextBoxColumn58"
        DataGridViewTextBoxColumn58.Width = 75
        '
        'DataGridViewTextBoxColumn61
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn61.DefaultCellStyle = DataGridViewCellStyle27
        DataGridViewTextBoxColumn61.HeaderText = "Qty"
        DataGridViewTextBoxColumn61.Name = "DataGridViewTextBoxColumn61"
        DataGridViewTextBoxColumn61.Width = 60
        '
        'DataGridViewTextBoxColumn59
        '
        DataGridViewTextBoxColumn59.HeaderText = "Company"
        DataGridViewTextBoxColumn59.Name = "DataGridViewTextBoxColumn59"
        '
        'DataGridViewTextBoxColumn16
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle28
        DataGridViewTextBoxColumn16.HeaderText = "Disc2"
        DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        DataGridViewTextBoxColumn16.Width = 55
        '
        'DataGridViewTextBoxColumn60
        '
        DataGridViewTextBoxColumn60.HeaderText = "Batch"
        DataGridViewTextBoxColumn60.Name = "DataGridViewTextBoxColumn60"
        DataGridViewTextBoxColumn60.Width = 90
        '
        'DataGridViewTextBoxColumn25
        '
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn25.DefaultCellStyle = DataGridViewCellStyle42
        DataGridViewTextBoxColumn25.HeaderText = "Dis%"
        DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        DataGridViewTextBoxColumn25.Width = 55
        '
        'Column49
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Column49.DefaultCellStyle = DataGridViewCellStyle29
        Column49.HeaderText = "NetAmount"
        Column49.Name = "Column49"
        Column49.Width = 80
        '
        'DataGridViewTextBoxColumn19
        '
        DataGridViewTextBoxColumn19.HeaderText = "Code"
        DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        DataGridViewTextBoxColumn19.Width = 120
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle30
        DataGridViewTextBoxColumn6.HeaderText = "Rate"
        DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        DataGridViewTextBoxColumn6.Width = 70
        '
        'DataGridViewTextBoxColumn20
        '
        DataGridViewTextBoxColumn20.HeaderText = "Name"
        DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        DataGridViewTextBoxColumn20.Width = 180
        '
        'DataGridViewTextBoxColumn26
        '
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn26.DefaultCellStyle = DataGridViewCellStyle43
        DataGridViewTextBoxColumn26.HeaderText = "Total"
        DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        DataGridViewTextBoxColumn26.Width = 80
        '
        'DataGridViewTextBoxColumn28
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn28.DefaultCellStyle = DataGridViewCellStyle31
        DataGridViewTextBoxColumn28.HeaderText = "MRP"
        DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        DataGridViewTextBoxColumn28.Width = 70
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle44
        DataGridViewTextBoxColumn5.HeaderText = "Free"
        DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        DataGridViewTextBoxColumn5.Width = 55
        '
        'DataGridViewTextBoxColumn21
        '
        DataGridViewTextBoxColumn21.HeaderText = "Packing"
        DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        DataGridViewTextBoxColumn21.Width = 75
        '
        'DataGridViewTextBoxColumn24
        '
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn24.DefaultCellStyle = DataGridViewCellStyle45
        DataGridViewTextBoxColumn24.HeaderText = "Qty"
        DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        DataGridViewTextBoxColumn24.Width = 60
        '
        'DataGridViewTextBoxColumn22
        '
        DataGridViewTextBoxColumn22.HeaderText = "Company"
        DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        '
        'DataGridViewTextBoxColumn23
        '
        DataGridViewTextBoxColumn23.HeaderText = "Batch"
        DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        DataGridViewTextBoxColumn23.Width = 90
        '
        'Column77
        '
        Column77.HeaderText = "AIOCDCode"
        Column77.Name = "Column77"
        '
        'trnMetalTfr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(816, 471)
        Me.Controls.Add(Panel1)
        Me.Name = "trnMetalTfr"
        Me.Text = "trnMetalTfr"
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        CType(DeleteGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlModi.ResumeLayout(False)
        CType(Me.ItemGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Header.ResumeLayout(False)
        Header.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DataGridViewTextBoxColumn87 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn88 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn89 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn90 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnlModi As System.Windows.Forms.Panel
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdTop As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdBottom As System.Windows.Forms.Button
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtVoucherDate As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Header As System.Windows.Forms.Panel
    Friend WithEvents HeaderText As System.Windows.Forms.Label
    Friend WithEvents lblVchrDt As System.Windows.Forms.Label
    Friend WithEvents lblVchrNo As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn39 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn42 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NetSCp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column42 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column50 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column43 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column52 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column53 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column55 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column51 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column56 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column47 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column54 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column46 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column44 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn43 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column45 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn44 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn71 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn45 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn72 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn70 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn73 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn69 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn66 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn68 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn67 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn74 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn75 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn83 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn76 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn84 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn82 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column76 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn81 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn77 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn80 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn78 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn65 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn79 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn52 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn64 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn53 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn51 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn54 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn50 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn46 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn49 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn47 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn55 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn48 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn56 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn57 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
