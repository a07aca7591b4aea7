''' <summary>
''' The rules, branches and error paths that the jobs rest on.
''' </summary>
Public Class RuleTests

    <Fact>
    Public Sub StartingLevelAndLevelTableFollowThePictureSize()
        ' Width, height, slider maximum, starting level and its cells; a level of the table and its cells.
        For Each row As Integer() In {({500, 400, 11, 4, 10000, 11, 200000}), ({400, 300, 11, 4, 10000, 11, 120000}),
                                      ({200, 125, 9, 4, 12500, 0, 2500}), ({100, 50, 9, 9, 5000, 2, 1500})}
            ' _colorCount is the level's target from the table, not the preview's pixel count: at
            ' level 4 a 400 x 300 picture has 10000 while its preview is 115 * 87 = 10005 pixels.
            Using form As ResizerForm = Loaded(row(0), row(1))
                Dim slider As TrackBar = Part(form, "QualityTrackBar")
                Assert.Equal({row(2), row(3), row(4)}, {slider.Maximum, slider.Value, Part(form, "_colorCount")})
                ' At the top level the larger pictures are kept whole, 500 * 400 = 200000 and 400
                ' * 300 = 120000; a 100 x 50 picture has only 5000 pixels and starts at its
                ' maximum.
                slider.Value = row(5)
                Assert.Equal(row(6), Part(form, "_colorCount"))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub PreviewEstimatesFileSizeAndWaitingTime()
        Using form As ResizerForm = Loaded(400, 300)
            Assert.Equal("115 x 87 (10005 pixels)", Part(form, "ResultInfo").Text)
            Assert.Equal("reduced file size would have been: 117 KB", Part(form, "FileSizeLabel").Text)
            Assert.Equal("(2 times longer waiting time for cells coloring)", Part(form, "WaitingTimeLabel").Text)
            ' At level 0 the waiting note switches back to the safe message.
            Part(form, "QualityTrackBar").Value = 0
            Assert.Equal("(you are safe to use high color level for small bitmaps)", Part(form, "WaitingTimeLabel").Text)
        End Using
    End Sub

    Private Shared Function Filtered(ByVal form As ResizerForm) As Color
        Dim bitmap As New Bitmap(1, 1)
        bitmap.SetPixel(0, 0, Color.FromArgb(100, 50, 20))
        Dim result As Bitmap = form.ApplyFilter(bitmap)
        ' ApplyFilter changes the given bitmap and returns that same object, so a caller that
        ' still needs the unfiltered picture must pass a copy.
        Assert.Same(bitmap, result)
        Return Color.FromArgb(result.GetPixel(0, 0).ToArgb())
    End Function

    <Fact>
    Public Sub ApplyFilterTintsAndReducesByFormat()
        Using form As ResizerForm = Shown()
            Assert.Equal(Color.FromArgb(100, 50, 20), Filtered(form))
            Part(form, "SepiaRadio").Checked = True
            ' Sepia (82, 73, 57) matches the common sepia matrix on (100, 50, 20), for red 0.393 *
            ' 100 + 0.769 * 50 + 0.189 * 20 = 81.53.
            Assert.Equal(Color.FromArgb(82, 73, 57), Filtered(form))
            ' Answering is needed because the first switch to XLS opens the format note, which
            ' would otherwise block the call.
            Answering(Sub() Part(form, "XlsRadio").Checked = True)
            Assert.Equal(Color.FromArgb(81, 72, 57), Filtered(form))
            Part(form, "GrayscaleRadio").Checked = True
            Assert.Equal(Color.FromArgb(62, 62, 62), Filtered(form))
            Part(form, "ColorRadio").Checked = True
            Assert.Equal(Color.FromArgb(96, 32, 0), Filtered(form))
        End Using
    End Sub

    <Fact>
    Public Sub FilterRadiosSwitchOncePerClickFromEachTint()
        Using form As ResizerForm = Loaded(4, 3)
            ' DrawResult paints the preview at once, so each redraw counts one paint.
            Dim paints As Integer = 0
            AddHandler CType(Part(form, "ResultPicture"), PictureBox).Paint, Sub() paints += 1
            ' The job's test takes the other three switches.
            For Each change As Object() In {({"SepiaRadio", Color.FromArgb(82, 73, 57)}), ({"GrayscaleRadio", Color.FromArgb(62, 62, 62)}),
                                            ({"ColorRadio", Color.FromArgb(100, 50, 20)})}
                paints = 0
                ' Checking one radio unchecks the one before it, so two radios change, and a count
                ' of 1 shows that only one redraw follows.
                Part(form, change(0)).Checked = True
                Assert.Equal(change(1), JobTests.PreviewPixel(form))
                Assert.Equal(1, paints)
            Next
        End Using
    End Sub

    ''' <summary>Numbers are taken from 0 up, each extension apart; .xls is an Excel 97-2003 book.</summary>
    <Fact>
    Public Sub DrawTakesTheLowestFreeNumberOfItsExtension()
        RemoveArt()
        ' 0000, 0001 and 0003 are taken for .xlsx, which leaves 0002 as the lowest free number;
        ' for .xls only 0000 is taken.
        For Each name As String In {"Excel Art 0000.xlsx", "Excel Art 0001.xlsx", "Excel Art 0003.xlsx", "Excel Art 0000.xls"}
            IO.File.WriteAllText(IO.Path.Combine(Folder, name), "")
        Next
        Using form As ResizerForm = Loaded(3, 2)
            ' GetFreeFileName is private, so it is invoked by reflection, and it returns the file
            ' name without the folder.
            Assert.Equal("Excel Art 0002.xlsx", form.GetType().GetMethod("GetFreeFileName", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, {Folder}))
            Answering(Sub() Part(form, "XlsRadio").Checked = True)
            Click(form, "ActionButton")
            Using stream As IO.Stream = IO.File.OpenRead(IO.Path.Combine(Folder, "Excel Art 0001.xls"))
                ' The 3 x 2 picture ends at row index 1 and column index 2, so a style there shows
                ' that the whole picture reached the .xls book.
                Assert.NotNull(New NPOI.HSSF.UserModel.HSSFWorkbook(stream).GetSheetAt(0).GetRow(1).GetCell(2).CellStyle)
            End Using
        End Using
        RemoveArt()
    End Sub

    <Fact>
    Public Sub DrawAboveTheStartingLevelOnlyWarns()
        RemoveArt()
        Using form As ResizerForm = Loaded(400, 300)
            Part(form, "QualityTrackBar").Value = 5
            Assert.Equal({"Raising color will increase processing time"}, Click(form, "ActionButton"))
        End Using
        ' No art file exists afterwards, so the warning stops the draw instead of preceding it.
        Assert.Empty(IO.Directory.GetFiles(Folder, "Excel Art *"))
    End Sub

    <Fact>
    Public Sub AFileThatIsNoPictureIsRefused()
        ' The file has a picture extension but text inside, so only loading the image can refuse
        ' it.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "nopicture.png")
        IO.File.WriteAllText(path, "no picture")
        Using form As ResizerForm = Shown()
            Assert.Equal({"Please select a picture file", "Cannot load the selected image"}, Click(form, "OpenButton", path))
            Assert.Null(Part(form, "SourcePicture").Image)
            Assert.False(Part(form, "ActionButton").Enabled)
        End Using
    End Sub

    ''' <summary>Each language's dialog is closed another way: the website link, a key, a mouse press.</summary>
    <Fact>
    Public Sub AboutDialogTitleFollowsTheLanguageAndClosesOnLinkKeyOrMouse()
        ' The DisplayMode instance comes from the project's My.Forms, the default instance that
        ' the dialog's load reads, so setting Lang here reaches the dialog.
        Dim forms As Object = GetType(ResizerForm).Assembly.GetType("My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        Dim mode As DisplayMode = Part(forms, "DisplayMode")
        Dim closers As New List(Of Action(Of Form)) From {
            Sub(shown) Raise(Part(shown, "LinkWebsite"), "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing)),
            Sub(shown) Raise(shown, "OnKeyDown", New KeyEventArgs(Keys.A)),
            Sub(shown) Raise(shown, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))}
        Dim titles As New List(Of String)
        For lang As Integer = 1 To 3
            mode.Lang = lang
            Dim closer As Action(Of Form) = closers(lang - 1)
            ' Each closer must really close the dialog; otherwise Answering's next tick adds "left
            ' open" and the assertion on a single empty caption fails.
            Using dialog As New AboutDialog()
                Assert.Equal({""}, Answering(Sub() dialog.ShowDialog(), other:=
                    Sub(shown)
                        titles.Add(Part(shown, "TitleLabel").Text)
                        closer(shown)
                    End Sub))
            End Using
        Next
        ' Lang goes back to 0 because the default instance outlives this test, and the other about
        ' dialog test expects the Chinese title of Lang 0.
        mode.Lang = 0
        Assert.Equal({"Excel Art", "Excel アート", "Excel 艺术画"}, titles)
    End Sub

End Class
