<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class utlHelpTopics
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
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Division")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Category")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Company/Manufacturer")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Generic")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Items")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Zone")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("State")
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("City")
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Ledger Group")
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Customer")
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Supplier")
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Others")
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Party Ledger", New System.Windows.Forms.TreeNode() {TreeNode23, TreeNode24, TreeNode25})
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Taxes")
        Dim TreeNode28 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("B_SERIES")
        Dim TreeNode29 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Doctor")
        Dim TreeNode30 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SalesMan")
        Dim TreeNode31 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Personal Directory")
        Dim TreeNode32 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Master", New System.Windows.Forms.TreeNode() {TreeNode14, TreeNode15, TreeNode16, TreeNode17, TreeNode18, TreeNode19, TreeNode20, TreeNode21, TreeNode22, TreeNode26, TreeNode27, TreeNode28, TreeNode29, TreeNode30, TreeNode31})
        Dim TreeNode33 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SALE INVOICE")
        Dim TreeNode34 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("PURCHASE INVOICE")
        Dim TreeNode35 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Retail")
        Dim TreeNode36 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SaleChallan")
        Dim TreeNode37 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SampleIssue")
        Dim TreeNode38 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("PerformaInvoice")
        Dim TreeNode39 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("StockOutwards", New System.Windows.Forms.TreeNode() {TreeNode36, TreeNode37, TreeNode38})
        Dim TreeNode40 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node3")
        Dim TreeNode41 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node4")
        Dim TreeNode42 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node5")
        Dim TreeNode43 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("StockInwards", New System.Windows.Forms.TreeNode() {TreeNode40, TreeNode41, TreeNode42})
        Dim TreeNode44 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node11")
        Dim TreeNode45 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node12")
        Dim TreeNode46 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node13")
        Dim TreeNode47 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node14")
        Dim TreeNode48 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node15")
        Dim TreeNode49 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node16")
        Dim TreeNode50 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Transaction", New System.Windows.Forms.TreeNode() {TreeNode33, TreeNode34, TreeNode35, TreeNode39, TreeNode43, TreeNode44, TreeNode45, TreeNode46, TreeNode47, TreeNode48, TreeNode49})
        Dim TreeNode51 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node17")
        Dim TreeNode52 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node18")
        Dim TreeNode53 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node19")
        Dim TreeNode54 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node20")
        Dim TreeNode55 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node21")
        Dim TreeNode56 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node22")
        Dim TreeNode57 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node23")
        Dim TreeNode58 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Inventory Report", New System.Windows.Forms.TreeNode() {TreeNode51, TreeNode52, TreeNode53, TreeNode54, TreeNode55, TreeNode56, TreeNode57})
        Dim TreeNode59 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node24")
        Dim TreeNode60 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node25")
        Dim TreeNode61 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node26")
        Dim TreeNode62 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node27")
        Dim TreeNode63 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node28")
        Dim TreeNode64 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node29")
        Dim TreeNode65 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Financial Report", New System.Windows.Forms.TreeNode() {TreeNode59, TreeNode60, TreeNode61, TreeNode62, TreeNode63, TreeNode64})
        Dim TreeNode66 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node30")
        Dim TreeNode67 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node31")
        Dim TreeNode68 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node32")
        Dim TreeNode69 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node33")
        Dim TreeNode70 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node34")
        Dim TreeNode71 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node35")
        Dim TreeNode72 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node36")
        Dim TreeNode73 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MIS Reports", New System.Windows.Forms.TreeNode() {TreeNode66, TreeNode67, TreeNode68, TreeNode69, TreeNode70, TreeNode71, TreeNode72})
        Dim TreeNode74 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Utilities")
        Dim TreeNode75 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Sale Print Format")
        Dim TreeNode76 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Modify Company")
        Dim TreeNode77 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Registration")
        Dim TreeNode78 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Administration", New System.Windows.Forms.TreeNode() {TreeNode75, TreeNode76, TreeNode77})
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CmdExit = New System.Windows.Forms.Button()
        Me.txtHeader1 = New System.Windows.Forms.RichTextBox()
        Me.txtHeader = New System.Windows.Forms.RichTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtText = New System.Windows.Forms.RichTextBox()
        Me.HelpTree = New System.Windows.Forms.TreeView()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.CmdExit)
        Me.Panel1.Controls.Add(Me.txtHeader1)
        Me.Panel1.Controls.Add(Me.txtHeader)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtText)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(798, 569)
        Me.Panel1.TabIndex = 0
        '
        'CmdExit
        '
        Me.CmdExit.Location = New System.Drawing.Point(711, 537)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.Size = New System.Drawing.Size(85, 30)
        Me.CmdExit.TabIndex = 5
        Me.CmdExit.Text = "E&xit"
        Me.CmdExit.UseVisualStyleBackColor = True
        '
        'txtHeader1
        '
        Me.txtHeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtHeader1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeader1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtHeader1.Location = New System.Drawing.Point(234, 32)
        Me.txtHeader1.Name = "txtHeader1"
        Me.txtHeader1.ReadOnly = True
        Me.txtHeader1.Size = New System.Drawing.Size(562, 32)
        Me.txtHeader1.TabIndex = 4
        Me.txtHeader1.Text = ""
        '
        'txtHeader
        '
        Me.txtHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtHeader.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeader.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtHeader.Location = New System.Drawing.Point(234, 0)
        Me.txtHeader.Name = "txtHeader"
        Me.txtHeader.ReadOnly = True
        Me.txtHeader.Size = New System.Drawing.Size(562, 33)
        Me.txtHeader.TabIndex = 3
        Me.txtHeader.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(48, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 23)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Help Topics"
        '
        'txtText
        '
        Me.txtText.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtText.Location = New System.Drawing.Point(234, 63)
        Me.txtText.Name = "txtText"
        Me.txtText.ReadOnly = True
        Me.txtText.Size = New System.Drawing.Size(562, 473)
        Me.txtText.TabIndex = 0
        Me.txtText.Text = ""
        '
        'HelpTree
        '
        Me.HelpTree.Location = New System.Drawing.Point(1, 30)
        Me.HelpTree.Name = "HelpTree"
        TreeNode14.Name = "Node24"
        TreeNode14.Text = "Division"
        TreeNode15.Name = "Node25"
        TreeNode15.Text = "Category"
        TreeNode16.Name = "Node26"
        TreeNode16.Text = "Company/Manufacturer"
        TreeNode17.Name = "Node29"
        TreeNode17.Text = "Generic"
        TreeNode18.Name = "Node30"
        TreeNode18.Text = "Items"
        TreeNode19.Name = "Node31"
        TreeNode19.Text = "Zone"
        TreeNode20.Name = "Node32"
        TreeNode20.Text = "State"
        TreeNode21.Name = "Node33"
        TreeNode21.Text = "City"
        TreeNode22.Name = "Node34"
        TreeNode22.Text = "Ledger Group"
        TreeNode23.Name = "Node48"
        TreeNode23.Text = "Customer"
        TreeNode24.Name = "Node49"
        TreeNode24.Text = "Supplier"
        TreeNode25.Name = "Node50"
        TreeNode25.Text = "Others"
        TreeNode26.Name = "Node35"
        TreeNode26.Text = "Party Ledger"
        TreeNode27.Name = "Node36"
        TreeNode27.Text = "Taxes"
        TreeNode28.Name = "Node37"
        TreeNode28.Text = "B_SERIES"
        TreeNode29.Name = "Node38"
        TreeNode29.Text = "Doctor"
        TreeNode30.Name = "Node39"
        TreeNode30.Text = "SalesMan"
        TreeNode31.Name = "Node40"
        TreeNode31.Text = "Personal Directory"
        TreeNode32.Name = "Node0"
        TreeNode32.Text = "Master"
        TreeNode33.Name = "Node6"
        TreeNode33.Text = "SALE INVOICE"
        TreeNode34.Name = "Node7"
        TreeNode34.Text = "PURCHASE INVOICE"
        TreeNode35.Name = "Node8"
        TreeNode35.Text = "Retail"
        TreeNode36.Name = "Node0"
        TreeNode36.Text = "SaleChallan"
        TreeNode37.Name = "Node1"
        TreeNode37.Text = "SampleIssue"
        TreeNode38.Name = "Node2"
        TreeNode38.Text = "PerformaInvoice"
        TreeNode39.Name = "Node9"
        TreeNode39.Text = "StockOutwards"
        TreeNode40.Name = "Node3"
        TreeNode40.Text = "Node3"
        TreeNode41.Name = "Node4"
        TreeNode41.Text = "Node4"
        TreeNode42.Name = "Node5"
        TreeNode42.Text = "Node5"
        TreeNode43.Name = "Node10"
        TreeNode43.Text = "StockInwards"
        TreeNode44.Name = "Node11"
        TreeNode44.Text = "Node11"
        TreeNode45.Name = "Node12"
        TreeNode45.Text = "Node12"
        TreeNode46.Name = "Node13"
        TreeNode46.Text = "Node13"
        TreeNode47.Name = "Node14"
        TreeNode47.Text = "Node14"
        TreeNode48.Name = "Node15"
        TreeNode48.Text = "Node15"
        TreeNode49.Name = "Node16"
        TreeNode49.Text = "Node16"
        TreeNode50.Name = "Node0"
        TreeNode50.Text = "Transaction"
        TreeNode51.Name = "Node17"
        TreeNode51.Text = "Node17"
        TreeNode52.Name = "Node18"
        TreeNode52.Text = "Node18"
        TreeNode53.Name = "Node19"
        TreeNode53.Text = "Node19"
        TreeNode54.Name = "Node20"
        TreeNode54.Text = "Node20"
        TreeNode55.Name = "Node21"
        TreeNode55.Text = "Node21"
        TreeNode56.Name = "Node22"
        TreeNode56.Text = "Node22"
        TreeNode57.Name = "Node23"
        TreeNode57.Text = "Node23"
        TreeNode58.Name = "Node1"
        TreeNode58.Text = "Inventory Report"
        TreeNode59.Name = "Node24"
        TreeNode59.Text = "Node24"
        TreeNode60.Name = "Node25"
        TreeNode60.Text = "Node25"
        TreeNode61.Name = "Node26"
        TreeNode61.Text = "Node26"
        TreeNode62.Name = "Node27"
        TreeNode62.Text = "Node27"
        TreeNode63.Name = "Node28"
        TreeNode63.Text = "Node28"
        TreeNode64.Name = "Node29"
        TreeNode64.Text = "Node29"
        TreeNode65.Name = "Node2"
        TreeNode65.Text = "Financial Report"
        TreeNode66.Name = "Node30"
        TreeNode66.Text = "Node30"
        TreeNode67.Name = "Node31"
        TreeNode67.Text = "Node31"
        TreeNode68.Name = "Node32"
        TreeNode68.Text = "Node32"
        TreeNode69.Name = "Node33"
        TreeNode69.Text = "Node33"
        TreeNode70.Name = "Node34"
        TreeNode70.Text = "Node34"
        TreeNode71.Name = "Node35"
        TreeNode71.Text = "Node35"
        TreeNode72.Name = "Node36"
        TreeNode72.Text = "Node36"
        TreeNode73.Name = "Node3"
        TreeNode73.Text = "MIS Reports"
        TreeNode74.Name = "Node4"
        TreeNode74.Text = "Utilities"
        TreeNode75.Name = "Node44"
        TreeNode75.Text = "Sale Print Format"
        TreeNode76.Name = "Node45"
        TreeNode76.Text = "Modify Company"
        TreeNode77.Name = "Node46"
        TreeNode77.Text = "Registration"
        TreeNode78.Name = "Node5"
        TreeNode78.Text = "Administration"
        Me.HelpTree.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode32, TreeNode50, TreeNode58, TreeNode65, TreeNode73, TreeNode74, TreeNode78})
        Me.HelpTree.Size = New System.Drawing.Size(233, 247)
        Me.HelpTree.TabIndex = 1
        '
        'frmHelpTopics
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(798, 572)
        Me.Controls.Add(Me.HelpTree)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmHelpTopics"
        Me.Text = "frmHelpTopics"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtText As System.Windows.Forms.RichTextBox
    Friend WithEvents HelpTree As System.Windows.Forms.TreeView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtHeader1 As System.Windows.Forms.RichTextBox
    Friend WithEvents txtHeader As System.Windows.Forms.RichTextBox
    Friend WithEvents CmdExit As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
