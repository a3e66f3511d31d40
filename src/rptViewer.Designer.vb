<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptViewer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptViewer))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.buttonPannel = New System.Windows.Forms.Panel()
        Me.lnkFileSave = New System.Windows.Forms.LinkLabel()
        Me.btnWord = New System.Windows.Forms.Button()
        Me.btnExportPdf = New System.Windows.Forms.Button()
        Me.btxExcel = New System.Windows.Forms.Button()
        Me.btnMail = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.txtFilePath = New System.Windows.Forms.TextBox()
        Me.folderBrowser = New System.Windows.Forms.Button()
        Me.CRV = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.mailerBGW = New System.ComponentModel.BackgroundWorker()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.Panel1.SuspendLayout()
        Me.buttonPannel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.buttonPannel)
        Me.Panel1.Controls.Add(Me.CRV)
        Me.Panel1.Location = New System.Drawing.Point(4, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1014, 477)
        Me.Panel1.TabIndex = 0
        '
        'buttonPannel
        '
        Me.buttonPannel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonPannel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.buttonPannel.Controls.Add(Me.lnkFileSave)
        Me.buttonPannel.Controls.Add(Me.btnWord)
        Me.buttonPannel.Controls.Add(Me.btnExportPdf)
        Me.buttonPannel.Controls.Add(Me.btxExcel)
        Me.buttonPannel.Controls.Add(Me.btnMail)
        Me.buttonPannel.Controls.Add(Me.btnExit)
        Me.buttonPannel.Controls.Add(Me.btnPrint)
        Me.buttonPannel.Controls.Add(Me.txtFilePath)
        Me.buttonPannel.Controls.Add(Me.folderBrowser)
        Me.buttonPannel.Location = New System.Drawing.Point(488, 2)
        Me.buttonPannel.Name = "buttonPannel"
        Me.buttonPannel.Size = New System.Drawing.Size(524, 39)
        Me.buttonPannel.TabIndex = 56
        '
        'lnkFileSave
        '
        Me.lnkFileSave.AutoSize = True
        Me.lnkFileSave.Location = New System.Drawing.Point(280, 11)
        Me.lnkFileSave.Name = "lnkFileSave"
        Me.lnkFileSave.Size = New System.Drawing.Size(103, 13)
        Me.lnkFileSave.TabIndex = 64
        Me.lnkFileSave.TabStop = True
        Me.lnkFileSave.Text = "File Saving Location"
        '
        'btnWord
        '
        Me.btnWord.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWord.Image = CType(resources.GetObject("btnWord.Image"), System.Drawing.Image)
        Me.btnWord.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnWord.Location = New System.Drawing.Point(117, 0)
        Me.btnWord.Name = "btnWord"
        Me.btnWord.Size = New System.Drawing.Size(53, 35)
        Me.btnWord.TabIndex = 63
        Me.btnWord.Text = "W&ord"
        Me.btnWord.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnWord.UseVisualStyleBackColor = True
        '
        'btnExportPdf
        '
        Me.btnExportPdf.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportPdf.Image = CType(resources.GetObject("btnExportPdf.Image"), System.Drawing.Image)
        Me.btnExportPdf.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExportPdf.Location = New System.Drawing.Point(169, 0)
        Me.btnExportPdf.Name = "btnExportPdf"
        Me.btnExportPdf.Size = New System.Drawing.Size(53, 35)
        Me.btnExportPdf.TabIndex = 61
        Me.btnExportPdf.Text = "P&DF"
        Me.btnExportPdf.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnExportPdf.UseVisualStyleBackColor = True
        '
        'btxExcel
        '
        Me.btxExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btxExcel.Image = CType(resources.GetObject("btxExcel.Image"), System.Drawing.Image)
        Me.btxExcel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btxExcel.Location = New System.Drawing.Point(65, 0)
        Me.btxExcel.Name = "btxExcel"
        Me.btxExcel.Size = New System.Drawing.Size(53, 35)
        Me.btxExcel.TabIndex = 60
        Me.btxExcel.Text = "&Excel"
        Me.btxExcel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btxExcel.UseVisualStyleBackColor = True
        '
        'btnMail
        '
        Me.btnMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMail.Image = CType(resources.GetObject("btnMail.Image"), System.Drawing.Image)
        Me.btnMail.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMail.Location = New System.Drawing.Point(221, 0)
        Me.btnMail.Name = "btnMail"
        Me.btnMail.Size = New System.Drawing.Size(53, 35)
        Me.btnMail.TabIndex = 62
        Me.btnMail.Text = "&Mail"
        Me.btnMail.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnMail.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 2.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Image = CType(resources.GetObject("btnExit.Image"), System.Drawing.Image)
        Me.btnExit.Location = New System.Drawing.Point(29, -1)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(29, 26)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "E&xit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 2.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.Location = New System.Drawing.Point(1, -1)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(29, 26)
        Me.btnPrint.TabIndex = 5
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'txtFilePath
        '
        Me.txtFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilePath.Location = New System.Drawing.Point(386, 8)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.Size = New System.Drawing.Size(132, 19)
        Me.txtFilePath.TabIndex = 52
        Me.txtFilePath.Text = "D:"
        '
        'folderBrowser
        '
        Me.folderBrowser.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.folderBrowser.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.folderBrowser.Location = New System.Drawing.Point(615, 8)
        Me.folderBrowser.Name = "folderBrowser"
        Me.folderBrowser.Size = New System.Drawing.Size(30, 19)
        Me.folderBrowser.TabIndex = 51
        Me.folderBrowser.Text = "...."
        Me.folderBrowser.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.folderBrowser.UseVisualStyleBackColor = True
        '
        'CRV
        '
        Me.CRV.ActiveViewIndex = -1
        Me.CRV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CRV.Cursor = System.Windows.Forms.Cursors.Default
        Me.CRV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CRV.Location = New System.Drawing.Point(0, 0)
        Me.CRV.Name = "CRV"
        Me.CRV.Size = New System.Drawing.Size(1014, 477)
        Me.CRV.TabIndex = 0
        '
        'mailerBGW
        '
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'rptViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 486)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "rptViewer"
        Me.Text = "Report Viewer"
        Me.Panel1.ResumeLayout(False)
        Me.buttonPannel.ResumeLayout(False)
        Me.buttonPannel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CRV As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents buttonPannel As System.Windows.Forms.Panel
    Friend WithEvents lnkFileSave As System.Windows.Forms.LinkLabel
    Friend WithEvents btnWord As System.Windows.Forms.Button
    Friend WithEvents btnExportPdf As System.Windows.Forms.Button
    Friend WithEvents btxExcel As System.Windows.Forms.Button
    Friend WithEvents btnMail As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents folderBrowser As System.Windows.Forms.Button
    Friend WithEvents mailerBGW As System.ComponentModel.BackgroundWorker
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
End Class
