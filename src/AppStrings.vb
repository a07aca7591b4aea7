''' <summary>
''' Names and texts of the about dialog.
''' </summary>
Public Module AppStrings

    Public Const FormName As String = "AboutDialog"
    Public Const LinkWebsiteName As String = "LinkWebsite"
    Public Const CloseButtonName As String = "CloseButton"
    Public Const CopyrightLabelName As String = "CopyrightLabel"
    Public Const VersionLabelName As String = "VersionLabel"
    Public Const TitleLabelName As String = "TitleLabel"
    Public Const LogoPictureBoxName As String = "LogoPictureBox"

    Public Const LinkFontName As String = "Verdana"
    Public Const CopyrightFontName As String = "Verdana"
    Public Const VersionFontName As String = "Verdana"
    Public Const TitleFontName As String = "Verdana"

    Public Const WebsiteText As String = "www.software.example"
    Public Const WebsiteUrl As String = "http://www.software.example/excelart/"
    Public Const CloseText As String = "Close"
    Public Const CopyrightText As String = "Copyright"
    Public Const VersionText As String = "version"
    ''' <summary>
    ''' The trailing space separates the word from the number, and the about dialog tests expect
    ''' this prefix followed by major.minor.build.
    ''' </summary>
    Public Const VersionPrefix As String = "version "
    Public Const TitleText As String = "Excel Art"
    ''' <summary>
    ''' The tests expect this title when DisplayMode.Lang is neither 1 nor 2, the default 0
    ''' included.
    ''' </summary>
    Public Const TitleChinese As String = "Excel 艺术画"
    Public Const TitleEnglish As String = "Excel Art"
    Public Const TitleJapanese As String = "Excel アート"

End Module
