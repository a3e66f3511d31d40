<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class softRegistration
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
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.txtCompany = New System.Windows.Forms.TextBox()
        Me.lblLicenceNo = New System.Windows.Forms.Label()
        Me.txtLicenceNo = New System.Windows.Forms.TextBox()
        Me.lblLicenceKey = New System.Windows.Forms.Label()
        Me.txtLicenceKey = New System.Windows.Forms.TextBox()
        Me.cmdRegister = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.DodgerBlue
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(420, 72)
        Me.Panel2.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(404, 28)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Register your software"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(404, 24)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Enter the licence number and licence key given by your vendor."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCompany
        '
        Me.lblCompany.AutoSize = True
        Me.lblCompany.Location = New System.Drawing.Point(16, 91)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(51, 13)
        Me.lblCompany.TabIndex = 1
        Me.lblCompany.Text = "Company"
        '
        'txtCompany
        '
        Me.txtCompany.Location = New System.Drawing.Point(120, 88)
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.ReadOnly = True
        Me.txtCompany.Size = New System.Drawing.Size(284, 20)
        Me.txtCompany.TabIndex = 2
        Me.txtCompany.TabStop = False
        '
        'lblLicenceNo
        '
        Me.lblLicenceNo.AutoSize = True
        Me.lblLicenceNo.Location = New System.Drawing.Point(16, 123)
        Me.lblLicenceNo.Name = "lblLicenceNo"
        Me.lblLicenceNo.Size = New System.Drawing.Size(64, 13)
        Me.lblLicenceNo.TabIndex = 3
        Me.lblLicenceNo.Text = "Licence No."
        '
        'txtLicenceNo
        '
        Me.txtLicenceNo.Location = New System.Drawing.Point(120, 120)
        Me.txtLicenceNo.MaxLength = 20
        Me.txtLicenceNo.Name = "txtLicenceNo"
        Me.txtLicenceNo.Size = New System.Drawing.Size(284, 20)
        Me.txtLicenceNo.TabIndex = 4
        '
        'lblLicenceKey
        '
        Me.lblLicenceKey.AutoSize = True
        Me.lblLicenceKey.Location = New System.Drawing.Point(16, 155)
        Me.lblLicenceKey.Name = "lblLicenceKey"
        Me.lblLicenceKey.Size = New System.Drawing.Size(66, 13)
        Me.lblLicenceKey.TabIndex = 5
        Me.lblLicenceKey.Text = "Licence Key"
        '
        'txtLicenceKey
        '
        Me.txtLicenceKey.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLicenceKey.Location = New System.Drawing.Point(120, 152)
        Me.txtLicenceKey.MaxLength = 120
        Me.txtLicenceKey.Name = "txtLicenceKey"
        Me.txtLicenceKey.Size = New System.Drawing.Size(284, 20)
        Me.txtLicenceKey.TabIndex = 6
        '
        'cmdRegister
        '
        Me.cmdRegister.Location = New System.Drawing.Point(216, 192)
        Me.cmdRegister.Name = "cmdRegister"
        Me.cmdRegister.Size = New System.Drawing.Size(90, 28)
        Me.cmdRegister.TabIndex = 7
        Me.cmdRegister.Text = "&Register"
        Me.cmdRegister.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdExit.Location = New System.Drawing.Point(314, 192)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(90, 28)
        Me.cmdExit.TabIndex = 8
        Me.cmdExit.Text = "&Close"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'softRegistration
        '
        Me.AcceptButton = Me.cmdRegister
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdExit
        Me.ClientSize = New System.Drawing.Size(420, 236)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdRegister)
        Me.Controls.Add(Me.txtLicenceKey)
        Me.Controls.Add(Me.lblLicenceKey)
        Me.Controls.Add(Me.txtLicenceNo)
        Me.Controls.Add(Me.lblLicenceNo)
        Me.Controls.Add(Me.txtCompany)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "softRegistration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Software Registration"
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents txtCompany As System.Windows.Forms.TextBox
    Friend WithEvents lblLicenceNo As System.Windows.Forms.Label
    Friend WithEvents txtLicenceNo As System.Windows.Forms.TextBox
    Friend WithEvents lblLicenceKey As System.Windows.Forms.Label
    Friend WithEvents txtLicenceKey As System.Windows.Forms.TextBox
    Friend WithEvents cmdRegister As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button

End Class
