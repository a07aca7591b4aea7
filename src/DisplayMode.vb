''' <summary>
''' Holds the display language that AboutDialog_Load reads through My.Forms.DisplayMode: 1 English,
''' 2 Japanese, any other value Chinese.
''' </summary>
Public Class DisplayMode
    Inherits System.Windows.Forms.Form

    Public Lang As Integer

End Class
