Public NotInheritable Class AboutDialog

    Private Sub AboutDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The Chinese title is the default, and it is replaced only when Lang is 1 or 2.
        Me.TitleLabel.Text = AppStrings.TitleChinese
        '读取版本号
        Dim VerMajor, VerMinor, VerBuild As Integer
        VerMajor = My.Application.Info.Version.Major
        VerMinor = My.Application.Info.Version.Minor
        VerBuild = My.Application.Info.Version.Build
        If My.Forms.DisplayMode.Lang = 1 Then TitleLabel.Text = AppStrings.TitleEnglish
        If My.Forms.DisplayMode.Lang = 2 Then TitleLabel.Text = AppStrings.TitleJapanese
        Me.VersionLabel.Text = AppStrings.VersionPrefix & VerMajor.ToString & "." & VerMinor.ToString & "." & VerBuild.ToString
        '读取产品信息
        Me.CopyrightLabel.Text = My.Application.Info.Copyright
    End Sub

    Private Sub AboutDialog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click, CopyrightLabel.Click, VersionLabel.Click, TitleLabel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes on a press of any mouse button, not only the left one.
    ''' </summary>
    Private Sub AboutDialog_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any key that reaches the form closes it.
    ''' </summary>
    Private Sub AboutDialog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Me.Close()
    End Sub

    Private Sub LogoPictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LogoPictureBox.Click
        Me.Close()
    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Sub LinkWebsite_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkWebsite.LinkClicked
        Try
            ' A failure to launch the URL is ignored, so the dialog still closes.
            System.Diagnostics.Process.Start(AppStrings.WebsiteUrl)
        Catch
        End Try
        Me.Close()
    End Sub
End Class
