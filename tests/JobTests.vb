''' <summary>
''' One test for each job of the program, through its own forms as the program joins them.
''' </summary>
Public Class JobTests

    <Fact>
    Public Sub StartOpensTheMainWindowTitledWithTheVersion()
        Dim title As String = Nothing
        ' A timer is used because the check has to run while the entry point below is still
        ' executing, and it ticks every 50 ms until a visible form appears.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim main As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible)
                If main Is Nothing Then Exit Sub
                timer.Stop()
                title = main.GetType().Name & ": " & main.Text
                main.Close()
            End Sub
        timer.Start()
        GetType(ResizerForm).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        timer.Dispose()
        Dim version As Version = GetType(ResizerForm).Assembly.GetName().Version
        Assert.Equal("ResizerForm: Create amazing digital art in Excel v" & version.Major & "." & version.Minor & "." & version.Build, title)
    End Sub

    <Fact>
    Public Sub BrowseShowsThePictureItsPreviewAndTheirSizes()
        Using form As ResizerForm = Loaded(40, 30)
            ' A 40 x 30 picture is small enough for the preview to keep every pixel, so both infos
            ' read 40 * 30 = 1200 pixels.
            Assert.Equal("40 x 30 (1200 pixels)", Part(form, "SourceInfo").Text)
            Assert.Equal("40 x 30 (1200 pixels)", Part(form, "ResultInfo").Text)
            Assert.Equal("reduced file size would have been: 14 KB", Part(form, "FileSizeLabel").Text)
            Assert.Equal("(you are safe to use high color level for small bitmaps)", Part(form, "WaitingTimeLabel").Text)
            Assert.Equal(9, Part(form, "QualityTrackBar").Value)
            ' All four controls must be enabled once a picture has loaded; after a failed load
            ' RuleTests expects ActionButton to stay disabled.
            For Each name As String In {"ActionButton", "ColorRadio", "GrayscaleRadio", "SepiaRadio"}
                Assert.True(Part(form, name).Enabled, name)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SliderRedrawsThePreviewAndMarksLevelsAboveTheStart()
        Using form As ResizerForm = Loaded(400, 300)
            Dim slider As TrackBar = Part(form, "QualityTrackBar")
            Dim button As Button = Part(form, "ActionButton")
            ' A 400 x 300 picture starts at level 4, so level 5 is above it: 141 * 106 = 14946
            ' pixels, with the longer-waiting text on a Plum button.
            slider.Value = 5
            Assert.Equal("141 x 106 (14946 pixels)", Part(form, "ResultInfo").Text)
            Assert.Equal("Re-Draw as Excel Art" & vbNewLine & "(Longer Waiting Time)", button.Text)
            Assert.Equal(Color.Plum, button.BackColor)
            ' Back at the starting level the preview is 115 * 87 = 10005 pixels, and the button
            ' returns to its plain text and Lavender.
            slider.Value = 4
            Assert.Equal("115 x 87 (10005 pixels)", Part(form, "ResultInfo").Text)
            Assert.Equal("Re-Draw as Excel Art", button.Text)
            Assert.Equal(Color.Lavender, button.BackColor)
        End Using
    End Sub

    ''' <summary>
    ''' Pixel (1, 1) is read because Picture paints (0, 0) white; rebuilding the colour from its
    ''' ARGB value lets it compare equal to the Color.FromArgb values in the assertions.
    ''' </summary>
    Friend Shared Function PreviewPixel(ByVal form As ResizerForm) As Color
        Dim preview As Bitmap = Part(form, "ResultPicture").Image
        Return Color.FromArgb(preview.GetPixel(1, 1).ToArgb())
    End Function

    <Fact>
    Public Sub FilterRadiosTintThePreview()
        Using form As ResizerForm = Loaded(4, 3)
            ' The grey 62 matches the common luma weights on the fill (100, 50, 20): 0.299 * 100 +
            ' 0.587 * 50 + 0.114 * 20 = 61.53.
            Part(form, "GrayscaleRadio").Checked = True
            Assert.Equal(Color.FromArgb(62, 62, 62), PreviewPixel(form))
            Part(form, "SepiaRadio").Checked = True
            Assert.Equal(Color.FromArgb(82, 73, 57), PreviewPixel(form))
            ' Ending on ColorRadio with the original fill shows that each tint is applied to the
            ' loaded picture, not on top of the previous tint.
            Part(form, "ColorRadio").Checked = True
            Assert.Equal(Color.FromArgb(100, 50, 20), PreviewPixel(form))
        End Using
    End Sub

    <Fact>
    Public Sub FormatRadiosSwitchTheOutputAndShowTheNoteOnce()
        Using form As ResizerForm = Loaded(4, 3)
            ' The first switch to XLS opens exactly one message box with this caption, which
            ' Answering dismisses with its first button.
            Assert.Equal({"XLSX (Excel 2007 / 2010) Format Selected"}, Answering(Sub() Part(form, "XlsRadio").Checked = True))
            Assert.Equal(".xls", Part(form, "_extension"))
            ' In .xls format even the untinted preview pixel changes from (100, 50, 20), and
            ' switching back to .xlsx restores it exactly.
            Assert.Equal(Color.FromArgb(96, 32, 0), PreviewPixel(form))
            Part(form, "XlsxRadio").Checked = True
            Assert.Equal(".xlsx", Part(form, "_extension"))
            Assert.Equal(Color.FromArgb(100, 50, 20), PreviewPixel(form))
            ' A second switch to XLS opens no box, so the note appears only once for the form.
            Assert.Empty(Answering(Sub() Part(form, "XlsRadio").Checked = True))
        End Using
    End Sub

    ''' <summary>
    ''' The four boxes after "Finished" are ReleaseObject's: Marshal.ReleaseComObject refuses the
    ''' Excel stand-in, which is no COM object.
    ''' </summary>
    <Fact>
    Public Sub DrawWritesAWorkbookWithThePreviewColours()
        RemoveArt()
        Using form As ResizerForm = Loaded(6, 4)
            ' The preview is captured before the click so that the cells are compared with exactly
            ' what was shown.
            Dim preview As Bitmap = Part(form, "ResultPicture").Image
            Assert.Equal({"Finished", "", "", "", ""}, Click(form, "ActionButton"))
            Using stream As IO.Stream = IO.File.OpenRead(IO.Path.Combine(Folder, "Excel Art 0000.xlsx"))
                Dim sheet As NPOI.SS.UserModel.ISheet = New NPOI.XSSF.UserModel.XSSFWorkbook(stream).GetSheetAt(0)
                For x As Integer = 0 To 5
                    For y As Integer = 0 To 3
                        Dim pixel As Color = preview.GetPixel(x, y)
                        ' Row y and column x of the sheet hold preview pixel (x, y); the stub
                        ' turns each OLE colour into RGB bytes, so the fill must equal the pixel's
                        ' R, G and B.
                        Dim style As NPOI.XSSF.UserModel.XSSFCellStyle = sheet.GetRow(y).GetCell(x).CellStyle
                        Assert.Equal({pixel.R, pixel.G, pixel.B}, style.FillForegroundXSSFColor.RGB)
                    Next
                Next
                ' The stub writes one row height in points and the column width times 256, so
                ' these values mean the program set a row height of 1 and a column width of 7.
                Assert.Equal(1.0F, sheet.GetRow(0).HeightInPoints)
                Assert.Equal(7 * 256, sheet.GetColumnWidth(0))
            End Using
        End Using
        RemoveArt()
    End Sub

    ''' <summary>
    ''' Mono here hands no shell start to an opener (it fails), so each File and Help item shows its
    ''' own failure box, and the header links and the about dialog's link fail silently.
    ''' </summary>
    <Fact>
    Public Sub MenuItemsAndLinksHandTheirTargetToTheOpener()
        Using form As ResizerForm = Shown()
            Assert.Equal({"Operation to open folder failed"}, Click(form, "OpenFolderMenuItem"))
            Assert.Equal({"Error Lauching Version History"}, Click(form, "VersionHistoryMenuItem"))
            Assert.Equal({"Error Lauching About"}, Click(form, "AboutPageMenuItem"))
            Assert.Equal({"Error Lauching other software page"}, Click(form, "MoreSoftwareMenuItem"))
            ' A Label has no PerformClick, so Raise calls its protected OnClick; an empty list
            ' means no box appeared.
            Assert.Empty(Answering(Sub() Raise(Part(form, "FolderLink"), "OnClick", EventArgs.Empty)))
            Assert.Empty(Answering(Sub() Raise(Part(form, "MailLink"), "OnClick", EventArgs.Empty)))
        End Using
    End Sub

    <Fact>
    Public Sub BrowseMenuOpensAnArtWorkbookOfTheCurrentFormat()
        Dim art As String = IO.Path.Combine(Folder, "Excel Art 0000.xlsx")
        ' An empty file with the art name gives the menu's file dialog something to select, and
        ' opening it then fails with the second box.
        IO.File.WriteAllText(art, "")
        Using form As ResizerForm = Shown()
            Dim dialog As OpenFileDialog = Part(form, "ImageDialog")
            dialog.InitialDirectory = "/"
            Assert.Equal({"Please select a picture file", "Operation to open Excel art file failed"}, Click(form, "OpenMenuItem", art))
            ' The filter shows that the menu offers workbooks of the current .xlsx format, and the
            ' InitialDirectory set before the click is left as it was.
            Assert.Equal("Excel Art File (*.xlsx) |*.xlsx|All Files|*.*", dialog.Filter)
            Assert.Equal("/", dialog.InitialDirectory)
        End Using
        RemoveArt()
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        ' There is no Using here because Exit closes the modeless window, which disposes it, as
        ' IsDisposed then confirms.
        Dim form As ResizerForm = Shown()
        Click(form, "ExitMenuItem")
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub DonateShowsTheAboutDialogThatAClickCloses()
        Dim texts As New List(Of String)
        Using form As ResizerForm = Shown()
            ' The about dialog is neither a file dialog nor a message box, so Answering hands it
            ' to the callback; its empty caption is the single entry, and the absence of "left
            ' open" shows that clicking VersionLabel closed it.
            Assert.Equal({""}, Answering(Sub() Part(form, "AboutMenuItem").PerformClick(), other:=
                Sub(dialog)
                    For Each name As String In {"TitleLabel", "VersionLabel", "CopyrightLabel"}
                        texts.Add(Part(dialog, name).Text)
                    Next
                    Raise(Part(dialog, "VersionLabel"), "OnClick", EventArgs.Empty)
                End Sub))
        End Using
        Dim version As Version = GetType(ResizerForm).Assembly.GetName().Version
        Assert.Equal({"Excel 艺术画", "version " & version.Major & "." & version.Minor & "." & version.Build, "Copyright © 2011"}, texts)
    End Sub

    <Fact>
    Public Sub HeaderLinksLightenUnderTheMouse()
        Using form As ResizerForm = Shown()
            For Each name As String In {"FolderLink", "MailLink"}
                Dim link As Label = Part(form, name)
                Raise(link, "OnMouseEnter", EventArgs.Empty)
                Assert.Equal(Color.FromArgb(0, 98, 200), link.ForeColor)
                ' The cursor is checked on the form, not on the link: entering a link sets the
                ' hand there and leaving restores the default.
                Assert.Equal(Cursors.Hand, form.Cursor)
                Raise(link, "OnMouseLeave", EventArgs.Empty)
                Assert.Equal(Color.FromArgb(0, 68, 120), link.ForeColor)
                Assert.Equal(Cursors.Default, form.Cursor)
            Next
        End Using
    End Sub

End Class
