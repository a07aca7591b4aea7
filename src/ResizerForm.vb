' Turns a picture into a worksheet in which each cell is filled with one pixel's colour, after the
' picture is shrunk to a chosen number of cells. Opening an image stores its pixel count, and that
' count sets the slider's range and starting level. Each slider change maps the level to a target
' cell count, and DrawResult rebuilds a shrunken, optionally tinted preview in ResultPicture. The
' tint and file-format radios change shared flags that ApplyFilter reads, then redraw the preview
' with the stored count. The action button then drives Excel through COM to colour one cell per
' preview pixel, saves the workbook under the first unused numbered name in the application
' folder, and releases the COM objects.
Imports Excel = Microsoft.Office.Interop.Excel

Public Class ResizerForm

    Public Sub New()
        MyBase.New()
        ' The colour count and load stage start at zero, and the one-time .xls note starts
        ' enabled. All three are set before the designer code builds the controls.
        Me._colorCount = 0
        Me._loadStage = 0
        Me._showFormatNote = True
        Me.InitializeComponent()
    End Sub

    Private Structure ColorTriple
        Dim First As Integer, Second As Integer, Third As Integer
    End Structure

    ''' <summary>
    ''' _bitmapSize is the source picture's pixel count, written only by ShowSourceSize and read by
    ''' SetupTrackBar and the slider handler. _initialLevel is the slider level above which drawing
    ''' is refused and the button warns of a longer wait.
    ''' </summary>
    Private _bitmapSize As Integer, _initialLevel As Integer
    ''' <summary>
    ''' Together these three flags pick the branch taken in ApplyFilter. _saveAsXlsx also chooses
    ''' the SaveAs format and the filter used in OpenMenuItem_Click.
    ''' </summary>
    Private _saveAsXlsx As Boolean, _sepia As Boolean, _grayscale As Boolean
    ''' <summary>
    ''' Holds the last target cell count from the slider, so the radio handlers can redraw the
    ''' preview without recomputing it.
    ''' </summary>
    Private _colorCount As Integer
    ''' <summary>
    ''' A value of 0 gives the default header. A value of 1 or 2 picks another title and shifts the
    ''' header controls left, and any non-zero value also lifts _initialLevel above the slider
    ''' maximum in SetupTrackBar.
    ''' </summary>
    Public _loadStage As Integer
    ''' <summary>
    ''' Must stay in step with _saveAsXlsx, because ArtFileExists and GetFreeFileName build file
    ''' names from it.
    ''' </summary>
    Private _extension As String
    ''' <summary>
    ''' Cleared after the .xls note is shown once, so the note appears at most once per form
    ''' instance.
    ''' </summary>
    Private _showFormatNote As Boolean

    Private Sub ResizerForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim title As String

        Select Case Me._loadStage
            Case 1
                Me.LogoPicture.Left = Me.LogoPicture.Left - 50
                Me.HeaderLabel.Left = Me.HeaderLabel.Left - 50
                Me.Subtitle.Left = Me.Subtitle.Left - 20
                title = "Create Excel Art from a Bitmap"
            Case 2
                Me.LogoPicture.Left = Me.LogoPicture.Left - 80
                Me.HeaderLabel.Left = Me.HeaderLabel.Left - 80
                Me.Subtitle.Left = Me.Subtitle.Left - 30
                title = "over 95% success rate for converting JPEG to Bitmap"
                Me.MailLink.Text = "100% success rate for GIF, PNG & TIF images"
            Case Else
                title = "Create amazing digital art in Excel"
        End Select
        ' The window caption is the chosen title followed by the assembly's major.minor.build
        ' version.
        Me.Text = title & " v" & My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString & "." & My.Application.Info.Version.Build.ToString
        Me.HeaderLabel.Text = title

        ' Each load resets the output to .xlsx with no tint, and a level of 0 until a picture sets
        ' the real starting level.
        Me._initialLevel = 0
        Me._saveAsXlsx = True
        Me._sepia = False
        Me._grayscale = False

        Me._extension = ".xlsx"

    End Sub

    Private Sub ActionButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActionButton.Click

        ' Drawing is refused above the starting level. When _loadStage is non-zero, _initialLevel
        ' is the maximum plus one, so this warning can never appear.
        If Me.QualityTrackBar.Value > Me._initialLevel Then
            MsgBox("For best result, please try to select a lower color level." & vbNewLine & vbNewLine & "Calculation may take from 45 seconds up to couple of minutes, " & _
                "or even longer depending on the bitmap size and the selected number of colors.", MsgBoxStyle.Information, "Raising color will increase processing time")
        Else

            ' The export runs synchronously on the UI thread. Both buttons are disabled and the
            ' form is repainted by hand, because no paint messages are handled until
            ' DrawAsExcelArt returns.
            ActionButton.Enabled = False
            OpenButton.Enabled = False
            Me.Refresh()
            Me.DrawAsExcelArt()
            ActionButton.Enabled = True
            OpenButton.Enabled = True
            Me.Refresh()

        End If

    End Sub

    Private Sub ExitMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitMenuItem.Click
        'Exit form
        Me.Close()
    End Sub

    Private Sub OpenButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenButton.Click

        'Open Picture File 
        ImageDialog.FileName = ""
        ' The filter is set again on every open, because OpenMenuItem_Click reuses the same dialog
        ' with a workbook filter.
        ImageDialog.Filter = "Picture Files (BMP, JPG, GIF, PNG, TIF)|*.bmp;*.jpg;*.gif;*.png;*.tif"
        If ImageDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then

            Try
                'Load image to pictureBox
                Dim previousImage As Image = Me.SourcePicture.Image
                Me.SourcePicture.Image = Image.FromFile(ImageDialog.FileName)
                If Not previousImage Is Nothing Then previousImage.Dispose()
                Me.SourcePicture.Refresh()
                ' A successful load enables drawing and the tint radios.
                Me.ActionButton.Enabled = True
                Me.ColorRadio.Enabled = True
                Me.GrayscaleRadio.Enabled = True
                Me.SepiaRadio.Enabled = True
                Me.OpenButton.Text = "Browse again..."

            Catch ex As Exception

                MsgBox("Sorry, image not supported, please select another picture.", MsgBoxStyle.Critical, "Cannot load the selected image")
                'Jump out

                If Me.SourcePicture.Image Is Nothing Then
                    Me.ActionButton.Enabled = False
                    Me.ColorRadio.Enabled = False
                    Me.GrayscaleRadio.Enabled = False
                    Me.SepiaRadio.Enabled = False
                End If
                Exit Sub
            End Try

            ' This order is required: ShowSourceSize stores _bitmapSize, and SetupTrackBar reads
            ' it.
            Me.ShowSourceSize()

            Me.SetupTrackBar()

        End If

    End Sub

    ''' <summary>
    ''' Picks the slider maximum and starting level from _bitmapSize, records that level as the
    ''' no-warning limit, and then forces one preview redraw.
    ''' </summary>
    Private Sub SetupTrackBar()

        Dim level As Integer

        'Setup trackbar according to the size of the image selected
        Select Case Me._bitmapSize

            ' Both bands of 100,000 pixels and above use levels 0 to 11 and start at 4, which maps
            ' to 10,000 cells.
            Case Is >= 200000

                Me.QualityTrackBar.Maximum = 11
                Me.QualityTrackBar.Value = 4

            Case Is >= 100000

                Me.QualityTrackBar.Maximum = 11
                Me.QualityTrackBar.Value = 4

            Case Else

                Me.QualityTrackBar.Maximum = 9

                ' Smaller pictures start at a level that rises as the picture shrinks. For
                ' example, 20,000 pixels gives 100000 \ 20000 = 5, which is 60 % or 12,000 cells.
                ' A picture of 5,000 pixels gives 20, which is clamped to 9, or all pixels.
                level = 100000 \ Me._bitmapSize
                If level <= 9 Then
                    Me.QualityTrackBar.Value = level
                Else
                    Me.QualityTrackBar.Value = 9
                End If

        End Select

        Me._initialLevel = Me.QualityTrackBar.Value

        'Raise the limit above the trackbar maximum when a load stage is set
        If Me._loadStage <> 0 Then
            Me._initialLevel = Me.QualityTrackBar.Maximum + 1
        End If

        ' Called directly because ValueChanged is raised only when the value actually changes, and
        ' because the earlier events ran before _initialLevel was updated. This call leaves the
        ' correct preview and button label.
        Me.QualityTrackBar_ValueChanged(New Object, New System.EventArgs)

    End Sub

    ''' <summary>
    ''' Maps the slider level to a target cell count for the current size band, redraws the preview
    ''' at that count, and sets the button label by comparing the level with _initialLevel.
    ''' </summary>
    Private Sub QualityTrackBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QualityTrackBar.ValueChanged

        '/** ********************************************************************************
        '    subtitle: QualityTrackBar_ValueChanged
        '    objective: assign the number of colors based on the value the slide is on

        If Me.SourcePicture.Image Is Nothing Then
            ' Setting Maximum or Value with no picture loaded also raises this event, and
            ' DrawResult needs a source image.
            Exit Sub
        End If

        Dim colors As Integer
        Dim bitmapSize As Integer

        bitmapSize = Me._bitmapSize
        Select Case bitmapSize
            ' Large pictures use fixed counts. Level 11 caps the count at 200,000 cells, so these
            ' pictures are always shrunk.
            Case Is >= 200000
                Select Case Me.QualityTrackBar.Value
                    Case 0
                        colors = 1000
                    Case 1
                        colors = 2000
                    Case 2
                        colors = 5000
                    Case 3
                        colors = 7500
                    Case 4
                        colors = 10000
                    Case 5
                        colors = 15000
                    Case 6
                        colors = 20000
                    Case 7
                        colors = 25000
                    Case 8
                        colors = 50000
                    Case 9
                        colors = 75000
                    Case 10
                        colors = 100000
                    Case 11
                        colors = 200000
                End Select
            Case Is >= 100000
                Select Case Me.QualityTrackBar.Value
                    Case 0
                        colors = 1000
                    Case 1
                        colors = 2000
                    Case 2
                        colors = 5000
                    Case 3
                        colors = 7500
                    Case 4
                        colors = 10000
                    Case 5
                        colors = 15000
                    Case 6
                        colors = 20000
                    Case 7
                        colors = 25000
                    Case 8
                        colors = 50000
                    Case 9
                        colors = 75000
                    Case 10
                        colors = 100000
                    Case 11
                        ' In the 100,000 to 199,999 band the top level keeps every source pixel.
                        colors = bitmapSize
                End Select
            Case Else
                Select Case Me.QualityTrackBar.Value
                    Case 0
                        ' Below 100,000 pixels each level adds 10 % of the pixel count, rounded.
                        ' For example, 50,000 pixels at level 2 gives 15,000 cells.
                        colors = Convert.ToInt32(bitmapSize * 0.1)
                    Case 1
                        colors = Convert.ToInt32(bitmapSize * 0.2)
                    Case 2
                        colors = Convert.ToInt32(bitmapSize * 0.3)
                    Case 3
                        colors = Convert.ToInt32(bitmapSize * 0.4)
                    Case 4
                        colors = Convert.ToInt32(bitmapSize * 0.5)
                    Case 5
                        colors = Convert.ToInt32(bitmapSize * 0.6)
                    Case 6
                        colors = Convert.ToInt32(bitmapSize * 0.7)
                    Case 7
                        colors = Convert.ToInt32(bitmapSize * 0.8)
                    Case 8
                        colors = Convert.ToInt32(bitmapSize * 0.9)
                    Case 9
                        colors = bitmapSize
                End Select
        End Select

        'Calculate number of colors based on the level
        Me._colorCount = colors
        Me.DrawResult(Me._colorCount)

        If Me.QualityTrackBar.Value > Me._initialLevel Then
            Me.ActionButton.Text = "Re-Draw as Excel Art" & vbNewLine & "(Longer Waiting Time)"
            Me.ActionButton.BackColor = Color.Plum
        Else
            Me.ActionButton.Text = "Re-Draw as Excel Art"
            Me.ActionButton.BackColor = Color.Lavender
        End If
        Me.ActionButton.Refresh()

    End Sub

    ''' <summary>
    ''' Scales the source so that its area is close to the target cell count, applies the current
    ''' tint, swaps the result into ResultPicture, and updates the size, file-size and waiting-time
    ''' labels.
    ''' </summary>
    Private Sub DrawResult(ByVal colors As Integer)

        '/** ********************************************************************************
        '    subtitle: DrawResult

        Dim resized As Bitmap, srcbit As Bitmap
        Dim factor As Double
        Dim drawWidth As Integer, drawHeight As Integer
        Dim g As Graphics
        Dim times As Integer
        Dim height As Integer
        Dim width As Integer

        srcbit = CType(Me.SourcePicture.Image, Bitmap)

        width = srcbit.Width
        height = srcbit.Height

        ' Both sides are scaled by the square root of the area ratio, so the aspect ratio is kept.
        ' For example, 400 x 300 with 10,000 colours gives a factor of about 0.2887 and a size of
        ' 115 x 87, which is 10,005 cells.
        factor = Math.Sqrt(colors / (width * height))

        drawWidth = Convert.ToInt32(width * factor)
        drawHeight = Convert.ToInt32(height * factor)

        resized = New Bitmap(drawWidth, drawHeight)
        ' Copying the source DPI keeps DrawImage from rescaling by resolution, so the whole source
        ' fills the destination rectangle.
        resized.SetResolution(srcbit.HorizontalResolution, srcbit.VerticalResolution)

        g = Graphics.FromImage(resized)
        g.DrawImage(srcbit, New Rectangle(0, 0, resized.Width, resized.Height), New Rectangle(0, 0, srcbit.Width, srcbit.Height), GraphicsUnit.Pixel)
        g.Dispose()

        ' ApplyFilter works on this bitmap in place and returns the same object, or returns it
        ' untouched when no filter applies.
        resized = ApplyFilter(resized)

        ' The old preview is disposed only after it has been replaced, so the PictureBox never
        ' paints a disposed image.
        Dim previousPreview As Image = Me.ResultPicture.Image
        Me.ResultPicture.Image = resized
        If Not previousPreview Is Nothing Then previousPreview.Dispose()
        Me.ResultPicture.Refresh()
        Me.ShowResultSize()

        ' The estimate assumes 12 bytes per cell. For example, 10,005 cells give about 117 KB.
        Me.FileSizeLabel.Text = "reduced file size would have been: " & Convert.ToInt32(((drawWidth * drawHeight * 12) / 1024)).ToString("N0") & " KB"
        Me.FileSizeLabel.Visible = True

        ' The waiting time is shown as one unit per 5,000 cells, rounded. For example, 10,005
        ' cells give 2, and anything under 2,500 cells gives 0, which is raised to 1.
        times = Convert.ToInt16((drawWidth * drawHeight) / 5000)
        If times = 0 Then
            times = 1
        End If

        If times = 1 Then
            Me.WaitingTimeLabel.Text = "(you are safe to use high color level for small bitmaps)"
        Else
            Me.WaitingTimeLabel.Text = "(" & times.ToString("#") & " times longer waiting time for cells coloring)"
        End If

        Me.WaitingTimeLabel.Visible = True

    End Sub

    ''' <summary>
    ''' With .xlsx output and no tint the bitmap is returned unchanged. Otherwise every pixel is
    ''' rewritten in place by GetPixel and SetPixel, so the cost grows with the width times the
    ''' height.
    ''' </summary>
    Public Function ApplyFilter(ByVal image As Bitmap) As Bitmap

        Dim pixel As Color
        Dim gray As Byte
        Dim red As Byte
        Dim green As Byte
        Dim blue As Byte
        Dim sepiaRed As Byte
        Dim sepiaGreen As Byte
        Dim sepiaBlue As Byte
        Dim x As Integer
        Dim y As Integer
        Dim source As Color

        If Me._saveAsXlsx = True And Me._sepia = False And Me._grayscale = False Then
            Return image
        End If

        If Me._grayscale Then

            For x = 0 To image.Width - 1
                For y = 0 To image.Height - 1
                    pixel = image.GetPixel(x, y)
                    ' Gray uses the 0.299 / 0.587 / 0.114 luma weights. Grayscale output is the
                    ' same for both file formats.
                    gray = CType((pixel.R * 0.299 + pixel.G * 0.587 + pixel.B * 0.114), Byte)
                    image.SetPixel(x, y, Color.FromArgb(gray, gray, gray))
                Next
            Next

            Return image

        ElseIf Me._sepia Then

            For x = 0 To image.Width - 1
                For y = 0 To image.Height - 1
                    pixel = image.GetPixel(x, y)
                    red = pixel.R
                    green = pixel.G
                    blue = pixel.B

                    'convert to sepia
                    sepiaRed = CType(Math.Min(255, (red * 0.393 + green * 0.769 + blue * 0.189)), Byte)
                    sepiaGreen = CType(Math.Min(255, (red * 0.349 + green * 0.686 + blue * 0.168)), Byte)
                    sepiaBlue = CType(Math.Min(255, (red * 0.272 + green * 0.534 + blue * 0.131)), Byte)

                    'round down to multiples of 3

                    If Me._saveAsXlsx = False Then
                        ' Only for .xls output, each channel is reduced to the multiple of 3 at or
                        ' below it. For example, 200 becomes 198, since 200 / 3 is not equal to
                        ' 200 \ 3 = 66.
                        If Not sepiaRed / 3 = sepiaRed \ 3 Then
                            sepiaRed = CType(3 * (sepiaRed \ 3), Byte)
                        End If
                        If Not sepiaGreen / 3 = sepiaGreen \ 3 Then
                            sepiaGreen = CType(3 * (sepiaGreen \ 3), Byte)
                        End If
                        If Not sepiaBlue / 3 = sepiaBlue \ 3 Then
                            sepiaBlue = CType(3 * (sepiaBlue \ 3), Byte)
                        End If
                    End If

                    image.SetPixel(x, y, Color.FromArgb(sepiaRed, sepiaGreen, sepiaBlue))
                Next
            Next

            Return image

        Else

            ' Reached only for untinted .xls output. Each channel is cut to a multiple of 32 (for
            ' example 200 becomes 192), which leaves 8 levels per channel.
            For x = 0 To image.Width - 1
                For y = 0 To image.Height - 1
                    source = image.GetPixel(x, y)
                    image.SetPixel(x, y, Color.FromArgb((32 * (source.R \ 32)), (32 * (source.G \ 32)), (32 * (source.B \ 32))))
                Next
            Next

            Return image

        End If

    End Function

    ''' <summary>
    ''' Writes the dimensions into SourceInfo and stores the pixel count in _bitmapSize, which
    ''' drives the slider bands.
    ''' </summary>
    Private Sub ShowSourceSize()

        '/** ********************************************************************************
        '    subtitle: ShowSourceSize
        '    objective: display the image's size in pixels in Lbl

        Dim height As Integer, width As Integer, size As Integer

        width = Me.SourcePicture.Image.Width
        height = Me.SourcePicture.Image.Height
        size = width * height
        Me.SourceInfo.Text = width.ToString("0") & " x " & height.ToString("0") & " (" & size.ToString("0") & " pixels)"
        Me._bitmapSize = size

    End Sub

    Private Sub ShowResultSize()

        '/** ********************************************************************************
        '    subtitle: ShowResultSize

        Dim height As Integer, width As Integer, size As Integer

        ' Reads the preview that DrawResult has just assigned. Its pixel count equals the number
        ' of cells the export will colour.
        width = Me.ResultPicture.Image.Width
        height = Me.ResultPicture.Image.Height
        size = width * height
        Me.ResultInfo.Text = width.ToString("0") & " x " & height.ToString("0") & " (" & size.ToString("0") & " pixels)"

    End Sub

    Private Function ArtFileExists(ByVal folderPath As String, ByVal fileNum As Integer) As Boolean

        '/** ********************************************************************************
        '    subtitle: ArtFileExists
        '    purpose: function checks if file of that number exists
        '    parameters: Folder Location             [String]
        '                File number                 [Integer]

        Dim fileName As String

        ' Builds "Excel Art NNNN" plus the current extension. Mid keeps the last four characters
        ' of "0000" & n, so 7 becomes 0007, while 12345 keeps only 2345.
        fileName = ("Excel Art " & Mid("0000" & fileNum.ToString, Len("0000" & fileNum.ToString) - 3) & Me._extension)

        If My.Computer.FileSystem.FileExists(folderPath & "\" & fileName) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Returns the first numbered name, counting from 0000, that does not yet exist in the folder.
    ''' The name format must match ArtFileExists, and .xls and .xlsx files are numbered separately
    ''' because _extension is part of the name.
    ''' </summary>
    Private Function GetFreeFileName(ByVal BookPath As String) As String

        '/** ********************************************************************************
        '    subtitle: GetFreeFileName

        Dim fileIndex As Integer

        'lookup file name that has not been used yet
        fileIndex = 0
        While ArtFileExists(BookPath, fileIndex)
            fileIndex += 1
        End While

        Return "Excel Art " & Mid("0000" & fileIndex.ToString, Len("0000" & fileIndex.ToString) - 3) & Me._extension

    End Function

    ''' <summary>
    ''' Opens a new Excel instance, colours one cell per preview pixel, sizes the cells to look
    ''' square-ish, saves to the application folder, and opens the result. Any failure before the
    ''' inner Try shows the no-Excel message.
    ''' </summary>
    Private Sub DrawAsExcelArt()

        '/** ********************************************************************************
        '    subtitle: DrawAsExcelArt

        Dim BookPath As String, fileName As String
        Dim pExcel As Excel.ApplicationClass 'Create Excel application instance
        Dim olNull As Object
        Dim olBook As Excel.Workbook 'Create Excel Workbook instance
        Dim olSheet As Excel.Worksheet 'Create Excel Worksheet instance
        Dim olRange As Excel.Range 'Create Excel Cell Instance
        Dim bmp As System.Drawing.Bitmap
        Dim height As Integer, width As Integer
        Dim WidthCounter As Integer, HeightCounter As Integer, ColorCounter As Integer

        '/******************************************************************

        BookPath = My.Application.Info.DirectoryPath

        'Display Progress Bar
        Me.ExportProgress.Visible = True
        Me.ExportProgress.Minimum = 0
        Me.ExportProgress.Maximum = 100
        Me.ExportProgress.Value = 0

        Try
            ' The name is fixed before Excel starts, and both the interim saves and the final save
            ' overwrite this same file.
            fileName = Me.GetFreeFileName(BookPath)

            pExcel = New Excel.ApplicationClass
            olBook = Nothing
            olSheet = Nothing
            olRange = Nothing
            olNull = System.Reflection.Missing.Value

            ' Missing.Value stands in for the omitted optional COM argument. ActiveWorkbook is the
            ' book that was just added.
            olBook = pExcel.Workbooks.Add(olNull)
            olBook = pExcel.ActiveWorkbook

            olSheet = olBook.Worksheets(1)
            pExcel.ScreenUpdating = False   'turn off screen updating to increase drawing speed
            pExcel.DisplayAlerts = False    'turn off Alerts

            Try
                pExcel.ScreenUpdating = False
                ' The export reads the preview, not the source, so the cell grid has the preview's
                ' size and tint.
                bmp = Me.ResultPicture.Image

                width = bmp.Width
                height = bmp.Height
                ' The progress bar counts columns, so it moves once for each image column.
                Me.ExportProgress.Maximum = width

                ColorCounter = 0

                For WidthCounter = 1 To width
                    Me.ExportProgress.Value = WidthCounter
                    Me.ExportProgress.Refresh()
                    For HeightCounter = 1 To height

                        ColorCounter += 1
                        ' At each 25,000-cell mark up to 200,000 the partial sheet is saved, with
                        ' screen updating turned on briefly for the save.
                        If ColorCounter = 25000 Or ColorCounter = 50000 Or ColorCounter = 75000 Or ColorCounter = 100000 Or ColorCounter = 125000 Or ColorCounter = 150000 Or ColorCounter = 175000 Or ColorCounter = 200000 Then
                            pExcel.ScreenUpdating = True
                            If Me._saveAsXlsx Then
                                olBook.SaveAs(BookPath & "\" & fileName)
                            Else
                                olBook.SaveAs(BookPath & "\" & fileName, Excel.XlFileFormat.xlExcel8)
                            End If
                            pExcel.ScreenUpdating = False
                        End If

                        ' The pixel's x becomes the column and its y becomes the row. Both are
                        ' 1-based in Excel and 0-based in the bitmap, hence the minus one.
                        olRange = olSheet.Cells(HeightCounter, WidthCounter)

                        ' ColorTranslator.ToOle converts the pixel to the BGR integer that
                        ' Range.Interior.Color expects.
                        olRange.Interior.Color = System.Drawing.ColorTranslator.ToOle(bmp.GetPixel(WidthCounter - 1, HeightCounter - 1))

                    Next
                Next

                'redraw the screen to display the completed bitmap
                pExcel.ScreenUpdating = True
                ' Every row is set to height 1 and every column to width 7, then A1 is selected so
                ' the window opens at the top-left corner.
                olSheet.Cells.Select()
                pExcel.Selection.RowHeight = 1
                pExcel.Selection.ColumnWidth = 7
                olSheet.Range("A1").Select()

                pExcel.ActiveWindow.Zoom = 75

                ' The .xls path passes xlExcel8 so the file is written in the Excel 97-2003 format
                ' that matches its extension.
                If Me._saveAsXlsx Then
                    olBook.SaveAs(BookPath & "\" & fileName)
                Else
                    olBook.SaveAs(BookPath & "\" & fileName, Excel.XlFileFormat.xlExcel8)
                End If

                'close the workbook
                olBook.Close(True, olNull, olNull)

                'Quit Excel
                pExcel.Quit()

                MessageBox.Show("Completed - """ & fileName & """ created in the same folder as ExcelArt.exe", "Finished", MessageBoxButtons.OK)

                Try
                    ' Opens the saved workbook with its associated program. A failure here is
                    ' ignored because the file is already saved.
                    System.Diagnostics.Process.Start(BookPath & "\" & fileName)
                Catch ex As Exception
                End Try

            Catch ex As Exception

                MessageBox.Show("Some error occured while processing your image. Cleaning up garbage left by Excel (if any)...", "Sorry", MessageBoxButtons.OK)

            Finally

                ' Each reference is released in reverse order of creation, whether or not the
                ' drawing loop succeeded.
                Me.ReleaseObject(olRange)
                Me.ReleaseObject(olSheet)
                Me.ReleaseObject(olBook)
                Me.ReleaseObject(pExcel)
            End Try

        Catch ex As Exception

            MessageBox.Show("Unable to create Excel art. Please make sure you have a version of Excel installed on your system.", "No Excel or Incorrect Version", MessageBoxButtons.OK)

        Finally
            ' The progress bar is hidden on every outcome of the outer Try.
            Me.ExportProgress.Visible = False
        End Try

    End Sub

    ''' <summary>
    ''' Starts a new Excel instance and sets whether its window is visible, which is visible by
    ''' default.
    ''' </summary>
    Private Function CreateExcel(Optional ByVal visible As Boolean = True) As Excel.ApplicationClass

        Dim pExcel As Excel.Application

        pExcel = New Excel.ApplicationClass
        pExcel.Visible = visible
        Return pExcel

    End Function

    Private Sub CloseExcel(ByVal pExcel As Excel.Application)

        Try
            ' Errors from Quit are swallowed, for example when the instance has already gone.
            pExcel.Quit()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Drops the runtime callable wrapper's reference to a COM object and then forces garbage
    ''' collection. Both the try and the catch clear the local obj, so the Finally runs a full
    ''' collection and waits for pending finalizers.
    ''' </summary>
    Private Sub ReleaseObject(ByVal obj As Object)

        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
            MessageBox.Show("Failed to release object." & ex.ToString)
        Finally
            If Not obj Is Nothing Then
                Dim generation As Integer = GC.GetGeneration(obj)
                GC.Collect(generation)
            Else
                GC.Collect()
                GC.WaitForPendingFinalizers()
            End If
        End Try
    End Sub

    Private Sub FolderLink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FolderLink.Click

        '/************* Open Folder ******************
        Try
            ' Starts Explorer with no path argument. Errors are ignored.
            System.Diagnostics.Process.Start("explorer.exe")
        Catch ex As Exception
        End Try

    End Sub

    Private Sub FolderLink_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles FolderLink.MouseEnter
        ' Hover feedback: the link is drawn lighter with a hand cursor, and MouseLeave restores
        ' the darker colour and the default cursor.
        Me.FolderLink.ForeColor = Color.FromArgb(0, 98, 200)
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub FolderLink_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles FolderLink.MouseLeave
        Me.FolderLink.ForeColor = Color.FromArgb(0, 68, 120)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MailLink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MailLink.Click

        Try
            ' Opens the default mail client. Errors are ignored.
            System.Diagnostics.Process.Start("mailto:info@contact.example")
        Catch Ex As Exception
        End Try

    End Sub

    Private Sub MailLink_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MailLink.MouseEnter
        Me.MailLink.ForeColor = Color.FromArgb(0, 98, 200)
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub MailLink_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MailLink.MouseLeave
        Me.MailLink.ForeColor = Color.FromArgb(0, 68, 120)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub OpenFolderMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenFolderMenuItem.Click

        Try
            ' Opens the application folder, which is where DrawAsExcelArt saves workbooks.
            System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath)
        Catch ex As Exception
            MsgBox("Unable to open my documents folder which is where I've saved, due to some unknown error." & vbNewLine & vbNewLine, MsgBoxStyle.Critical, "Operation to open folder failed")
        End Try

    End Sub

    Private Sub OpenMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenMenuItem.Click

        ' The picture dialog is reused with a workbook filter that matches the current output
        ' format.
        ImageDialog.FileName = ""
        If Me._saveAsXlsx = True Then
            ImageDialog.Filter = "Excel Art File (*.xlsx) |*.xlsx|All Files|*.*"
        Else
            ImageDialog.Filter = "Excel Art File (*.xls) |*.xls|All Files|*.*"
        End If

        ' The dialog's previous start folder is saved and restored on every path, so the
        ' picture-open flow keeps its own folder.
        Dim pPath As String = ImageDialog.InitialDirectory
        ImageDialog.InitialDirectory = My.Application.Info.DirectoryPath
        If ImageDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Try
                System.Diagnostics.Process.Start(ImageDialog.FileName)
            Catch ex As Exception
                MsgBox("Unable to open the file due to unknown error..." & vbNewLine & vbNewLine, MsgBoxStyle.Critical, "Operation to open Excel art file failed")
            Finally
                ImageDialog.InitialDirectory = pPath
            End Try
        Else
            ImageDialog.InitialDirectory = pPath
        End If

    End Sub

    Private Sub AboutMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click
        ' A dialog shown with ShowDialog is not disposed when it closes, so it is disposed
        ' explicitly.
        Dim dialog As New AboutDialog
        dialog.ShowDialog()
        dialog.Dispose()
    End Sub

    Private Sub VersionHistoryMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VersionHistoryMenuItem.Click
        Try
            ' Opens the page in the default browser and shows a message on any failure. The two
            ' handlers below follow the same pattern.
            System.Diagnostics.Process.Start("http://www.software.example/excelart/version_history.htm")
        Catch
            MsgBox("Unable to open version history webpage due to unknown error." & vbNewLine & vbNewLine, MsgBoxStyle.Critical, "Error Lauching Version History")
        End Try
    End Sub

    Private Sub AboutPageMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutPageMenuItem.Click
        Try
            System.Diagnostics.Process.Start("http://www.software.example/excelart/")
        Catch
            MsgBox("Unable to open About webpage due to unknown error." & vbNewLine & vbNewLine, MsgBoxStyle.Critical, "Error Lauching About")
        End Try
    End Sub

    Private Sub MoreSoftwareMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MoreSoftwareMenuItem.Click
        Try
            System.Diagnostics.Process.Start("http://www.software.example/excelart/other_software.htm")
        Catch
            MsgBox("Unable to open other software webpage due to unknown error." & vbNewLine & vbNewLine, MsgBoxStyle.Critical, "Error Lauching other software page")
        End Try
    End Sub

    Private Sub BottomPanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BottomPanel.Paint
        ' Fills the whole panel with a horizontal gradient from lavender to dark blue, and the
        ' brush is disposed after each paint.
        Dim rect As Rectangle = New Rectangle(0, 0, Me.BottomPanel.Width, Me.BottomPanel.Height)
        Dim gbrush As System.Drawing.Drawing2D.LinearGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.Lavender, Color.FromArgb(0, 68, 120), System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        e.Graphics.FillRectangle(gbrush, rect)
        gbrush.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the same once-per-switch gating as the filter radios, keyed on _saveAsXlsx. XlsRadio
    ''' selects .xls output and XlsxRadio selects .xlsx. The preview is redrawn because
    ''' ApplyFilter output depends on the format.
    ''' </summary>
    Private Sub FormatRadio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles XlsRadio.CheckedChanged, XlsxRadio.CheckedChanged

        ' The flag records the state before this event. Only a switch to the other format changes
        ' the extension and redraws the preview, because ApplyFilter quantizes differently for
        ' .xls.
        If Me._saveAsXlsx Then

            If Me.XlsRadio.Checked = True Then
                Me._saveAsXlsx = False
                Me._extension = ".xls"
                If Not Me.SourcePicture.Image Is Nothing Then
                    ' The redraw reuses the stored colour count, so only the tint or quantization
                    ' changes and the preview size stays the same.
                    Me.DrawResult(Me._colorCount)
                End If
                If Me._showFormatNote Then
                    MessageBox.Show("Note: Modern image editing tools usually create images more than 256 colors." & vbNewLine & _
                                    "If you really need to display artwork with more than 256 colors, please turn on Excel 2007 & up compatibility in the downloaded ssi ""ExcelArt"" application after you purchased it." & vbNewLine & vbNewLine & _
                                    "Credit Card info goes straight to Paypal server after payment so privacy is respected." & vbNewLine & vbNewLine & _
                                    "Thank you.", "XLSX (Excel 2007 / 2010) Format Selected", MessageBoxButtons.OK)
                    Me._showFormatNote = False
                End If
            End If

        Else

            If Me.XlsxRadio.Checked = True Then
                Me._saveAsXlsx = True
                Me._extension = ".xlsx"
                If Not Me.SourcePicture.Image Is Nothing Then
                    Me.DrawResult(Me._colorCount)
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Handles all three radios, and both the radio being checked and the one being cleared raise
    ''' CheckedChanged. Branching on the current flags leaves the second event nothing to change, so
    ''' one switch redraws once. By the code, ColorRadio clears both tints, GrayscaleRadio sets
    ''' grayscale and SepiaRadio sets sepia.
    ''' </summary>
    Private Sub FilterRadio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SepiaRadio.CheckedChanged, GrayscaleRadio.CheckedChanged, ColorRadio.CheckedChanged
        ' With grayscale active, a switch to colour or sepia redraws the preview, and re-checking
        ' grayscale itself changes nothing.
        If Me._grayscale Then
            If Me.ColorRadio.Checked = True Then
                Me._grayscale = False
                Me._sepia = False
                If Not Me.SourcePicture.Image Is Nothing Then
                    Me.DrawResult(Me._colorCount)
                End If
            End If
            If Me.SepiaRadio.Checked = True Then
                Me._grayscale = False
                Me._sepia = True
                If Not Me.SourcePicture.Image Is Nothing Then
                    Me.DrawResult(Me._colorCount)
                End If
            End If
        Else
            ' With sepia active, a switch to colour or grayscale redraws the preview.
            If Me._sepia Then
                If Me.ColorRadio.Checked = True Then
                    Me._grayscale = False
                    Me._sepia = False
                    If Not Me.SourcePicture.Image Is Nothing Then
                        Me.DrawResult(Me._colorCount)
                    End If
                End If
                If Me.GrayscaleRadio.Checked = True Then
                    Me._grayscale = True
                    Me._sepia = False
                    If Not Me.SourcePicture.Image Is Nothing Then
                        Me.DrawResult(Me._colorCount)
                    End If
                End If
            Else
                ' With no tint active, only grayscale or sepia can cause a change. Checking colour
                ' again leaves the flags and the preview as they are.
                If Me.GrayscaleRadio.Checked = True Then
                    Me._grayscale = True
                    Me._sepia = False
                    If Not Me.SourcePicture.Image Is Nothing Then
                        Me.DrawResult(Me._colorCount)
                    End If
                End If
                If Me.SepiaRadio.Checked = True Then
                    Me._grayscale = False
                    Me._sepia = True
                    If Not Me.SourcePicture.Image Is Nothing Then
                        Me.DrawResult(Me._colorCount)
                    End If
                End If
            End If
        End If
    End Sub

End Class
