<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class utlWallpaperChanger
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
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btsetwallpaper = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtWallpaper = New System.Windows.Forms.TextBox()
        Me.btnBrowseFile = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbt3 = New System.Windows.Forms.RadioButton()
        Me.rbt2 = New System.Windows.Forms.RadioButton()
        Me.rbt1 = New System.Windows.Forms.RadioButton()
        Me.HeaderText = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(15, 81)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(533, 268)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'btsetwallpaper
        '
        Me.btsetwallpaper.Location = New System.Drawing.Point(392, 368)
        Me.btsetwallpaper.Name = "btsetwallpaper"
        Me.btsetwallpaper.Size = New System.Drawing.Size(75, 49)
        Me.btsetwallpaper.TabIndex = 1
        Me.btsetwallpaper.Text = "Set &Wallpaper"
        Me.btsetwallpaper.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(12, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(148, 16)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "Location of IMAGE file"
        '
        'txtWallpaper
        '
        Me.txtWallpaper.Location = New System.Drawing.Point(166, 57)
        Me.txtWallpaper.Name = "txtWallpaper"
        Me.txtWallpaper.Size = New System.Drawing.Size(314, 20)
        Me.txtWallpaper.TabIndex = 55
        '
        'btnBrowseFile
        '
        Me.btnBrowseFile.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnBrowseFile.Location = New System.Drawing.Point(501, 57)
        Me.btnBrowseFile.Name = "btnBrowseFile"
        Me.btnBrowseFile.Size = New System.Drawing.Size(47, 23)
        Me.btnBrowseFile.TabIndex = 54
        Me.btnBrowseFile.Text = ".&.."
        Me.btnBrowseFile.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(473, 368)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 49)
        Me.Button1.TabIndex = 57
        Me.Button1.Text = "Set Software &Image"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbt3)
        Me.GroupBox1.Controls.Add(Me.rbt2)
        Me.GroupBox1.Controls.Add(Me.rbt1)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 349)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(94, 79)
        Me.GroupBox1.TabIndex = 58
        Me.GroupBox1.TabStop = False
        '
        'rbt3
        '
        Me.rbt3.AutoSize = True
        Me.rbt3.Location = New System.Drawing.Point(14, 57)
        Me.rbt3.Name = "rbt3"
        Me.rbt3.Size = New System.Drawing.Size(71, 17)
        Me.rbt3.TabIndex = 2
        Me.rbt3.TabStop = True
        Me.rbt3.Text = "&Stretched"
        Me.rbt3.UseVisualStyleBackColor = True
        '
        'rbt2
        '
        Me.rbt2.AutoSize = True
        Me.rbt2.Location = New System.Drawing.Point(14, 34)
        Me.rbt2.Name = "rbt2"
        Me.rbt2.Size = New System.Drawing.Size(62, 17)
        Me.rbt2.TabIndex = 1
        Me.rbt2.TabStop = True
        Me.rbt2.Text = "&Centred"
        Me.rbt2.UseVisualStyleBackColor = True
        '
        'rbt1
        '
        Me.rbt1.AutoSize = True
        Me.rbt1.Location = New System.Drawing.Point(14, 11)
        Me.rbt1.Name = "rbt1"
        Me.rbt1.Size = New System.Drawing.Size(48, 17)
        Me.rbt1.TabIndex = 0
        Me.rbt1.TabStop = True
        Me.rbt1.Text = "&Tiled"
        Me.rbt1.UseVisualStyleBackColor = True
        '
        'HeaderText
        '
        Me.HeaderText.AutoEllipsis = True
        Me.HeaderText.AutoSize = True
        Me.HeaderText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HeaderText.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderText.ForeColor = System.Drawing.Color.Teal
        Me.HeaderText.Location = New System.Drawing.Point(195, 9)
        Me.HeaderText.Name = "HeaderText"
        Me.HeaderText.Size = New System.Drawing.Size(171, 22)
        Me.HeaderText.TabIndex = 710
        Me.HeaderText.Text = "Wallpaper Changer"
        '
        'utlWallpaperChanger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 435)
        Me.Controls.Add(Me.HeaderText)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtWallpaper)
        Me.Controls.Add(Me.btnBrowseFile)
        Me.Controls.Add(Me.btsetwallpaper)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "utlWallpaperChanger"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Wallpaper Changer"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btsetwallpaper As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtWallpaper As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseFile As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbt3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbt2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbt1 As System.Windows.Forms.RadioButton
    Friend WithEvents HeaderText As System.Windows.Forms.Label
End Class
