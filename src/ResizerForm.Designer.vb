<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ResizerForm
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ResizerForm))
        Me.SpacerPanel = New System.Windows.Forms.Panel
        Me.ActionButton = New System.Windows.Forms.Button
        Me.MainLayout = New System.Windows.Forms.TableLayoutPanel
        Me.OptionsPanel = New System.Windows.Forms.Panel
        Me.SepiaRadio = New System.Windows.Forms.RadioButton
        Me.GrayscaleRadio = New System.Windows.Forms.RadioButton
        Me.ColorRadio = New System.Windows.Forms.RadioButton
        Me.ModeLabel = New System.Windows.Forms.Label
        Me.AccentPanel = New System.Windows.Forms.Panel
        Me.WaitingTimeLabel = New System.Windows.Forms.Label
        Me.FileSizeLabel = New System.Windows.Forms.Label
        Me.ExportProgress = New System.Windows.Forms.ProgressBar
        Me.QualityTrackBar = New System.Windows.Forms.TrackBar
        Me.OpenButton = New System.Windows.Forms.Button
        Me.RightTitle = New System.Windows.Forms.Label
        Me.LeftTitle = New System.Windows.Forms.Label
        Me.ResultPicture = New System.Windows.Forms.PictureBox
        Me.SourcePicture = New System.Windows.Forms.PictureBox
        Me.SourceInfo = New System.Windows.Forms.Label
        Me.ResultInfo = New System.Windows.Forms.Label
        Me.BottomPanel = New System.Windows.Forms.Panel
        Me.XlsRadio = New System.Windows.Forms.RadioButton
        Me.XlsxRadio = New System.Windows.Forms.RadioButton
        Me.FolderLink = New System.Windows.Forms.Label
        Me.MainMenu = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFolderMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FileSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.ExitMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.VersionHistoryMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutPageMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MoreSoftwareMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HeaderPanel = New System.Windows.Forms.Panel
        Me.MailLink = New System.Windows.Forms.Label
        Me.Subtitle = New System.Windows.Forms.Label
        Me.HeaderLabel = New System.Windows.Forms.Label
        Me.LogoPicture = New System.Windows.Forms.PictureBox
        Me.BackgroundPanel = New System.Windows.Forms.Panel
        Me.ImageDialog = New System.Windows.Forms.OpenFileDialog
        Me.MainLayout.SuspendLayout()
        Me.OptionsPanel.SuspendLayout()
        CType(Me.QualityTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SourcePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BottomPanel.SuspendLayout()
        Me.MainMenu.SuspendLayout()
        Me.HeaderPanel.SuspendLayout()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SpacerPanel
        '
        Me.SpacerPanel.BackColor = System.Drawing.Color.White
        Me.SpacerPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpacerPanel.Location = New System.Drawing.Point(0, 576)
        Me.SpacerPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.SpacerPanel.Name = "spacerPanel"
        Me.SpacerPanel.Size = New System.Drawing.Size(648, 5)
        Me.SpacerPanel.TabIndex = 1
        '
        'ActionButton
        '
        Me.ActionButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ActionButton.BackColor = System.Drawing.Color.Lavender
        Me.ActionButton.CausesValidation = False
        Me.ActionButton.Enabled = False
        Me.ActionButton.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActionButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ActionButton.Location = New System.Drawing.Point(491, 17)
        Me.ActionButton.Name = "drawBt"
        Me.ActionButton.Size = New System.Drawing.Size(137, 56)
        Me.ActionButton.TabIndex = 4
        Me.ActionButton.Text = "View Bitmap as Excel Art"
        Me.ActionButton.UseVisualStyleBackColor = False
        '
        'MainLayout
        '
        Me.MainLayout.AutoSize = True
        Me.MainLayout.ColumnCount = 1
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainLayout.Controls.Add(Me.OptionsPanel, 0, 2)
        Me.MainLayout.Controls.Add(Me.SpacerPanel, 0, 3)
        Me.MainLayout.Controls.Add(Me.BottomPanel, 0, 4)
        Me.MainLayout.Controls.Add(Me.MainMenu, 0, 0)
        Me.MainLayout.Controls.Add(Me.HeaderPanel, 0, 1)
        Me.MainLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainLayout.Location = New System.Drawing.Point(0, 0)
        Me.MainLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.MainLayout.Name = "tableLayoutPanel1"
        Me.MainLayout.RowCount = 5
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.MainLayout.Size = New System.Drawing.Size(648, 671)
        Me.MainLayout.TabIndex = 17
        '
        'OptionsPanel
        '
        Me.OptionsPanel.BackColor = System.Drawing.Color.Lavender
        Me.OptionsPanel.Controls.Add(Me.SepiaRadio)
        Me.OptionsPanel.Controls.Add(Me.GrayscaleRadio)
        Me.OptionsPanel.Controls.Add(Me.ColorRadio)
        Me.OptionsPanel.Controls.Add(Me.ModeLabel)
        Me.OptionsPanel.Controls.Add(Me.AccentPanel)
        Me.OptionsPanel.Controls.Add(Me.WaitingTimeLabel)
        Me.OptionsPanel.Controls.Add(Me.FileSizeLabel)
        Me.OptionsPanel.Controls.Add(Me.ExportProgress)
        Me.OptionsPanel.Controls.Add(Me.QualityTrackBar)
        Me.OptionsPanel.Controls.Add(Me.OpenButton)
        Me.OptionsPanel.Controls.Add(Me.RightTitle)
        Me.OptionsPanel.Controls.Add(Me.LeftTitle)
        Me.OptionsPanel.Controls.Add(Me.ResultPicture)
        Me.OptionsPanel.Controls.Add(Me.SourcePicture)
        Me.OptionsPanel.Controls.Add(Me.SourceInfo)
        Me.OptionsPanel.Controls.Add(Me.ResultInfo)
        Me.OptionsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OptionsPanel.Location = New System.Drawing.Point(0, 100)
        Me.OptionsPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.OptionsPanel.Name = "pnlButtons"
        Me.OptionsPanel.Size = New System.Drawing.Size(648, 476)
        Me.OptionsPanel.TabIndex = 1
        '
        'SepiaRadio
        '
        Me.SepiaRadio.AutoSize = True
        Me.SepiaRadio.Enabled = False
        Me.SepiaRadio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SepiaRadio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.SepiaRadio.Location = New System.Drawing.Point(571, 402)
        Me.SepiaRadio.Name = "colorRb"
        Me.SepiaRadio.Size = New System.Drawing.Size(57, 17)
        Me.SepiaRadio.TabIndex = 117
        Me.SepiaRadio.Text = "Color"
        Me.SepiaRadio.UseVisualStyleBackColor = True
        '
        'GrayscaleRadio
        '
        Me.GrayscaleRadio.AutoSize = True
        Me.GrayscaleRadio.Enabled = False
        Me.GrayscaleRadio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrayscaleRadio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.GrayscaleRadio.Location = New System.Drawing.Point(461, 402)
        Me.GrayscaleRadio.Name = "grayscaleRb"
        Me.GrayscaleRadio.Size = New System.Drawing.Size(104, 17)
        Me.GrayscaleRadio.TabIndex = 116
        Me.GrayscaleRadio.Text = "Grayscale"
        Me.GrayscaleRadio.UseVisualStyleBackColor = True
        '
        'ColorRadio
        '
        Me.ColorRadio.AutoSize = True
        Me.ColorRadio.Checked = True
        Me.ColorRadio.Enabled = False
        Me.ColorRadio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorRadio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.ColorRadio.Location = New System.Drawing.Point(372, 402)
        Me.ColorRadio.Name = "blackWhiteRb"
        Me.ColorRadio.Size = New System.Drawing.Size(83, 17)
        Me.ColorRadio.TabIndex = 115
        Me.ColorRadio.TabStop = True
        Me.ColorRadio.Text = "Black&&White"
        Me.ColorRadio.UseVisualStyleBackColor = True
        '
        'ModeLabel
        '
        Me.ModeLabel.AutoEllipsis = True
        Me.ModeLabel.AutoSize = True
        Me.ModeLabel.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Bold)
        Me.ModeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.ModeLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ModeLabel.Location = New System.Drawing.Point(333, 372)
        Me.ModeLabel.Name = "filter"
        Me.ModeLabel.Size = New System.Drawing.Size(74, 18)
        Me.ModeLabel.TabIndex = 114
        Me.ModeLabel.Text = "Filter Colors:"
        Me.ModeLabel.UseCompatibleTextRendering = True
        '
        'AccentPanel
        '
        Me.AccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.AccentPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.AccentPanel.Location = New System.Drawing.Point(0, 0)
        Me.AccentPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.AccentPanel.Name = "pnlTitleBar"
        Me.AccentPanel.Size = New System.Drawing.Size(648, 5)
        Me.AccentPanel.TabIndex = 113
        '
        'WaitingTimeLabel
        '
        Me.WaitingTimeLabel.AutoEllipsis = True
        Me.WaitingTimeLabel.BackColor = System.Drawing.Color.Lavender
        Me.WaitingTimeLabel.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.WaitingTimeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.WaitingTimeLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.WaitingTimeLabel.Location = New System.Drawing.Point(333, 444)
        Me.WaitingTimeLabel.Name = "imageResample"
        Me.WaitingTimeLabel.Size = New System.Drawing.Size(295, 18)
        Me.WaitingTimeLabel.TabIndex = 112
        Me.WaitingTimeLabel.Text = "(recommend using fewer colors for larger Excel files)"
        Me.WaitingTimeLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.WaitingTimeLabel.UseCompatibleTextRendering = True
        Me.WaitingTimeLabel.Visible = False
        '
        'FileSizeLabel
        '
        Me.FileSizeLabel.AutoEllipsis = True
        Me.FileSizeLabel.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.FileSizeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.FileSizeLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.FileSizeLabel.Location = New System.Drawing.Point(331, 426)
        Me.FileSizeLabel.Name = "reducedSize"
        Me.FileSizeLabel.Size = New System.Drawing.Size(297, 18)
        Me.FileSizeLabel.TabIndex = 103
        Me.FileSizeLabel.Text = "reduced file size would have been:"
        Me.FileSizeLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.FileSizeLabel.UseCompatibleTextRendering = True
        Me.FileSizeLabel.Visible = False
        '
        'ExportProgress
        '
        Me.ExportProgress.Location = New System.Drawing.Point(16, 413)
        Me.ExportProgress.Name = "pb1"
        Me.ExportProgress.Size = New System.Drawing.Size(299, 21)
        Me.ExportProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ExportProgress.TabIndex = 111
        Me.ExportProgress.Visible = False
        '
        'QualityTrackBar
        '
        Me.QualityTrackBar.LargeChange = 1
        Me.QualityTrackBar.Location = New System.Drawing.Point(413, 365)
        Me.QualityTrackBar.Maximum = 11
        Me.QualityTrackBar.Name = "resampleTrackBar"
        Me.QualityTrackBar.Size = New System.Drawing.Size(217, 45)
        Me.QualityTrackBar.TabIndex = 110
        '
        'OpenButton
        '
        Me.OpenButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.OpenButton.CausesValidation = False
        Me.OpenButton.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OpenButton.Location = New System.Drawing.Point(16, 371)
        Me.OpenButton.Name = "openBt"
        Me.OpenButton.Size = New System.Drawing.Size(300, 30)
        Me.OpenButton.TabIndex = 103
        Me.OpenButton.Text = "Browse..."
        '
        'RightTitle
        '
        Me.RightTitle.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RightTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RightTitle.Location = New System.Drawing.Point(330, 19)
        Me.RightTitle.Name = "lbl1"
        Me.RightTitle.Size = New System.Drawing.Size(300, 17)
        Me.RightTitle.TabIndex = 9
        Me.RightTitle.Text = "Bitmap as Excel Art"
        Me.RightTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LeftTitle
        '
        Me.LeftTitle.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeftTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LeftTitle.Location = New System.Drawing.Point(15, 19)
        Me.LeftTitle.Name = "lbl2"
        Me.LeftTitle.Size = New System.Drawing.Size(301, 17)
        Me.LeftTitle.TabIndex = 8
        Me.LeftTitle.Text = "Bitmap to be used"
        Me.LeftTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ResultPicture
        '
        Me.ResultPicture.BackColor = System.Drawing.Color.White
        Me.ResultPicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ResultPicture.Location = New System.Drawing.Point(330, 59)
        Me.ResultPicture.Name = "drawPb"
        Me.ResultPicture.Size = New System.Drawing.Size(300, 300)
        Me.ResultPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ResultPicture.TabIndex = 1
        Me.ResultPicture.TabStop = False
        '
        'SourcePicture
        '
        Me.SourcePicture.BackColor = System.Drawing.Color.White
        Me.SourcePicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SourcePicture.Location = New System.Drawing.Point(16, 59)
        Me.SourcePicture.Name = "openPb"
        Me.SourcePicture.Size = New System.Drawing.Size(300, 300)
        Me.SourcePicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.SourcePicture.TabIndex = 0
        Me.SourcePicture.TabStop = False
        '
        'SourceInfo
        '
        Me.SourceInfo.AutoEllipsis = True
        Me.SourceInfo.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.SourceInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.SourceInfo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SourceInfo.Location = New System.Drawing.Point(18, 40)
        Me.SourceInfo.Name = "openBitmapSize"
        Me.SourceInfo.Size = New System.Drawing.Size(298, 18)
        Me.SourceInfo.TabIndex = 103
        Me.SourceInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.SourceInfo.UseCompatibleTextRendering = True
        '
        'ResultInfo
        '
        Me.ResultInfo.AutoEllipsis = True
        Me.ResultInfo.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.ResultInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.ResultInfo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ResultInfo.Location = New System.Drawing.Point(330, 40)
        Me.ResultInfo.Name = "drawBitmapSize"
        Me.ResultInfo.Size = New System.Drawing.Size(298, 18)
        Me.ResultInfo.TabIndex = 107
        Me.ResultInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ResultInfo.UseCompatibleTextRendering = True
        '
        'BottomPanel
        '
        Me.BottomPanel.BackColor = System.Drawing.Color.Lavender
        Me.BottomPanel.Controls.Add(Me.XlsRadio)
        Me.BottomPanel.Controls.Add(Me.XlsxRadio)
        Me.BottomPanel.Controls.Add(Me.FolderLink)
        Me.BottomPanel.Controls.Add(Me.ActionButton)
        Me.BottomPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BottomPanel.Location = New System.Drawing.Point(0, 581)
        Me.BottomPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.BottomPanel.Name = "footerPanel"
        Me.BottomPanel.Size = New System.Drawing.Size(648, 90)
        Me.BottomPanel.TabIndex = 1
        '
        'XlsRadio
        '
        Me.XlsRadio.AutoSize = True
        Me.XlsRadio.BackColor = System.Drawing.Color.Transparent
        Me.XlsRadio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XlsRadio.ForeColor = System.Drawing.Color.White
        Me.XlsRadio.Location = New System.Drawing.Point(354, 45)
        Me.XlsRadio.Name = "xlsxRb"
        Me.XlsRadio.Size = New System.Drawing.Size(118, 17)
        Me.XlsRadio.TabIndex = 103
        Me.XlsRadio.Text = "Use XLSX format"
        Me.XlsRadio.UseVisualStyleBackColor = False
        '
        'XlsxRadio
        '
        Me.XlsxRadio.AutoSize = True
        Me.XlsxRadio.BackColor = System.Drawing.Color.Transparent
        Me.XlsxRadio.Checked = True
        Me.XlsxRadio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XlsxRadio.ForeColor = System.Drawing.Color.White
        Me.XlsxRadio.Location = New System.Drawing.Point(354, 22)
        Me.XlsxRadio.Name = "xlsRb"
        Me.XlsxRadio.Size = New System.Drawing.Size(109, 17)
        Me.XlsxRadio.TabIndex = 102
        Me.XlsxRadio.TabStop = True
        Me.XlsxRadio.Text = "Use XLS format"
        Me.XlsxRadio.UseVisualStyleBackColor = False
        '
        'FolderLink
        '
        Me.FolderLink.AutoSize = True
        Me.FolderLink.BackColor = System.Drawing.Color.Transparent
        Me.FolderLink.Font = New System.Drawing.Font("Verdana", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.FolderLink.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.FolderLink.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.FolderLink.Location = New System.Drawing.Point(18, 37)
        Me.FolderLink.Name = "folderLbl"
        Me.FolderLink.Size = New System.Drawing.Size(160, 21)
        Me.FolderLink.TabIndex = 101
        Me.FolderLink.Text = "Click here to open folder"
        Me.FolderLink.UseCompatibleTextRendering = True
        '
        'MainMenu
        '
        Me.MainMenu.BackColor = System.Drawing.Color.White
        Me.MainMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainMenu.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.HelpMenu})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "mainMenuStrip"
        Me.MainMenu.Size = New System.Drawing.Size(648, 25)
        Me.MainMenu.TabIndex = 2
        Me.MainMenu.Text = "MenuStrip1"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenMenuItem, Me.OpenFolderMenuItem, Me.FileSeparator, Me.ExitMenuItem})
        Me.FileMenu.Name = "fileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(42, 21)
        Me.FileMenu.Text = "File"
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.Name = "browseToolStripMenuItem"
        Me.OpenMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.OpenMenuItem.Text = "Browse..."
        '
        'OpenFolderMenuItem
        '
        Me.OpenFolderMenuItem.Name = "openFolderToolStripMenuItem"
        Me.OpenFolderMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.OpenFolderMenuItem.Text = "Show Excel Art Files"
        '
        'FileSeparator
        '
        Me.FileSeparator.Name = "toolStripSeparator3"
        Me.FileSeparator.Size = New System.Drawing.Size(204, 6)
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Name = "exitToolStripMenuItem"
        Me.ExitMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ExitMenuItem.Text = "Exit"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VersionHistoryMenuItem, Me.AboutPageMenuItem, Me.MoreSoftwareMenuItem, Me.HelpSeparator, Me.AboutMenuItem})
        Me.HelpMenu.Name = "helpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(48, 21)
        Me.HelpMenu.Text = "Help"
        '
        'VersionHistoryMenuItem
        '
        Me.VersionHistoryMenuItem.Name = "infoToolStripMenuItem"
        Me.VersionHistoryMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.VersionHistoryMenuItem.Text = "Version History"
        '
        'AboutPageMenuItem
        '
        Me.AboutPageMenuItem.Name = "aboutToolStripMenuItem"
        Me.AboutPageMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.AboutPageMenuItem.Text = "About..."
        '
        'MoreSoftwareMenuItem
        '
        Me.MoreSoftwareMenuItem.Name = "moreSoftwareToolStripMenuItem"
        Me.MoreSoftwareMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.MoreSoftwareMenuItem.Text = "More Software"
        '
        'HelpSeparator
        '
        Me.HelpSeparator.Name = "toolStripSeparator4"
        Me.HelpSeparator.Size = New System.Drawing.Size(194, 6)
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Name = "donateToolStripMenuItem"
        Me.AboutMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.AboutMenuItem.Text = "Donate"
        '
        'HeaderPanel
        '
        Me.HeaderPanel.BackColor = System.Drawing.Color.White
        Me.HeaderPanel.Controls.Add(Me.MailLink)
        Me.HeaderPanel.Controls.Add(Me.Subtitle)
        Me.HeaderPanel.Controls.Add(Me.HeaderLabel)
        Me.HeaderPanel.Controls.Add(Me.LogoPicture)
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 25)
        Me.HeaderPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.HeaderPanel.Name = "pnlHeader"
        Me.HeaderPanel.Size = New System.Drawing.Size(648, 75)
        Me.HeaderPanel.TabIndex = 0
        '
        'MailLink
        '
        Me.MailLink.AutoEllipsis = True
        Me.MailLink.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.MailLink.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.MailLink.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MailLink.Location = New System.Drawing.Point(446, 54)
        Me.MailLink.Name = "signature"
        Me.MailLink.Size = New System.Drawing.Size(195, 18)
        Me.MailLink.TabIndex = 115
        Me.MailLink.Text = "e-mail: info@contact.example"
        Me.MailLink.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.MailLink.UseCompatibleTextRendering = True
        '
        'Subtitle
        '
        Me.Subtitle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Subtitle.Location = New System.Drawing.Point(302, 32)
        Me.Subtitle.Name = "title"
        Me.Subtitle.Size = New System.Drawing.Size(139, 19)
        Me.Subtitle.TabIndex = 7
        Me.Subtitle.Text = "presents the..."
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel.Location = New System.Drawing.Point(299, 0)
        Me.HeaderLabel.Name = "subTitle"
        Me.HeaderLabel.Size = New System.Drawing.Size(236, 32)
        Me.HeaderLabel.TabIndex = 8
        Me.HeaderLabel.Text = "ExcelArt"
        '
        'LogoPicture
        '
        Me.LogoPicture.Image = AppResources.rh
        Me.LogoPicture.Location = New System.Drawing.Point(232, -6)
        Me.LogoPicture.Name = "logo"
        Me.LogoPicture.Size = New System.Drawing.Size(78, 78)
        Me.LogoPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoPicture.TabIndex = 0
        Me.LogoPicture.TabStop = False
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.BackgroundPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BackgroundPanel.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.BackgroundPanel.Name = "pnlMain"
        Me.BackgroundPanel.Size = New System.Drawing.Size(648, 671)
        Me.BackgroundPanel.TabIndex = 16
        '
        'ImageDialog
        '
        Me.ImageDialog.Filter = "Picture Files (BMP, JPG, GIF, PNG, TIF)|*.bmp;*.jpg;*.gif;*.png;*.tif"
        Me.ImageDialog.Title = "Please select a picture file"
        '
        'ResizerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(648, 671)
        Me.Controls.Add(Me.MainLayout)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MainMenu
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ResizerForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Excel Art"
        Me.MainLayout.ResumeLayout(False)
        Me.MainLayout.PerformLayout()
        Me.OptionsPanel.ResumeLayout(False)
        Me.OptionsPanel.PerformLayout()
        CType(Me.QualityTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SourcePicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BottomPanel.ResumeLayout(False)
        Me.BottomPanel.PerformLayout()
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.HeaderPanel.ResumeLayout(False)
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SpacerPanel As System.Windows.Forms.Panel
    Friend WithEvents ActionButton As System.Windows.Forms.Button
    Friend WithEvents MainLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OptionsPanel As System.Windows.Forms.Panel
    Friend WithEvents RightTitle As System.Windows.Forms.Label
    Friend WithEvents LeftTitle As System.Windows.Forms.Label
    Friend WithEvents ResultPicture As System.Windows.Forms.PictureBox
    Friend WithEvents SourcePicture As System.Windows.Forms.PictureBox
    Friend WithEvents BottomPanel As System.Windows.Forms.Panel
    Friend WithEvents FolderLink As System.Windows.Forms.Label
    Friend WithEvents Subtitle As System.Windows.Forms.Label
    Friend WithEvents LogoPicture As System.Windows.Forms.PictureBox
    Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents OpenButton As System.Windows.Forms.Button
    Friend WithEvents ImageDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SourceInfo As System.Windows.Forms.Label
    Friend WithEvents ResultInfo As System.Windows.Forms.Label
    Friend WithEvents QualityTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents ExportProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents WaitingTimeLabel As System.Windows.Forms.Label
    Friend WithEvents FileSizeLabel As System.Windows.Forms.Label
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutPageMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VersionHistoryMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents AccentPanel As System.Windows.Forms.Panel
    Friend WithEvents ModeLabel As System.Windows.Forms.Label
    Friend WithEvents OpenFolderMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MoreSoftwareMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MailLink As System.Windows.Forms.Label
    Friend WithEvents XlsRadio As System.Windows.Forms.RadioButton
    Friend WithEvents XlsxRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SepiaRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GrayscaleRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ColorRadio As System.Windows.Forms.RadioButton
End Class
