<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutDialog
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LinkWebsite = New System.Windows.Forms.LinkLabel()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.CopyrightLabel = New System.Windows.Forms.Label()
        Me.VersionLabel = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LinkWebsite
        '
        Me.LinkWebsite.AutoSize = True
        Me.LinkWebsite.Font = New System.Drawing.Font(AppStrings.LinkFontName, 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkWebsite.Location = New System.Drawing.Point(248, 182)
        Me.LinkWebsite.Name = AppStrings.LinkWebsiteName
        Me.LinkWebsite.Size = New System.Drawing.Size(170, 18)
        Me.LinkWebsite.TabIndex = 11
        Me.LinkWebsite.TabStop = True
        Me.LinkWebsite.Text = AppStrings.WebsiteText
        '
        'CloseButton
        '
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Location = New System.Drawing.Point(377, 1)
        Me.CloseButton.Name = AppStrings.CloseButtonName
        Me.CloseButton.Size = New System.Drawing.Size(51, 26)
        Me.CloseButton.TabIndex = 10
        Me.CloseButton.Text = AppStrings.CloseText
        Me.CloseButton.UseVisualStyleBackColor = True
        Me.CloseButton.Visible = False
        '
        'CopyrightLabel
        '
        Me.CopyrightLabel.Font = New System.Drawing.Font(AppStrings.CopyrightFontName, 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyrightLabel.Location = New System.Drawing.Point(215, 112)
        Me.CopyrightLabel.Name = AppStrings.CopyrightLabelName
        Me.CopyrightLabel.Size = New System.Drawing.Size(234, 33)
        Me.CopyrightLabel.TabIndex = 8
        Me.CopyrightLabel.Text = AppStrings.CopyrightText
        Me.CopyrightLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VersionLabel
        '
        Me.VersionLabel.Font = New System.Drawing.Font(AppStrings.VersionFontName, 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersionLabel.Location = New System.Drawing.Point(214, 89)
        Me.VersionLabel.Name = AppStrings.VersionLabelName
        Me.VersionLabel.Size = New System.Drawing.Size(235, 33)
        Me.VersionLabel.TabIndex = 7
        Me.VersionLabel.Text = AppStrings.VersionText
        Me.VersionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TitleLabel
        '
        Me.TitleLabel.Font = New System.Drawing.Font(AppStrings.TitleFontName, 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(213, 30)
        Me.TitleLabel.Name = AppStrings.TitleLabelName
        Me.TitleLabel.Size = New System.Drawing.Size(236, 33)
        Me.TitleLabel.TabIndex = 6
        Me.TitleLabel.Text = AppStrings.TitleText
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Image = AppResources.Logo
        Me.LogoPictureBox.Location = New System.Drawing.Point(21, 20)
        Me.LogoPictureBox.Name = AppStrings.LogoPictureBoxName
        Me.LogoPictureBox.Size = New System.Drawing.Size(190, 180)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.LogoPictureBox.TabIndex = 9
        Me.LogoPictureBox.TabStop = False
        '
        'AboutDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(453, 224)
        Me.ControlBox = False
        Me.Controls.Add(Me.LinkWebsite)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Controls.Add(Me.VersionLabel)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.CopyrightLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = AppStrings.FormName
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LinkWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents CopyrightLabel As System.Windows.Forms.Label
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
End Class
