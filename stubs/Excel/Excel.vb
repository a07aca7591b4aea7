' Stands in for Excel and its interop assembly: there is no Excel and no COM here. It keeps what the
' program sets on the cells, and SaveAs writes a real workbook through NPOI.

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlFileFormat
        xlExcel8 = 56
    End Enum

    Public Class Application
        Public Property Visible As Boolean
        Public Property ScreenUpdating As Boolean = True
        Public Property DisplayAlerts As Boolean = True
        Public Property Selection As Object
        Public Property ActiveWorkbook As Workbook

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return New Workbooks(Me)
            End Get
        End Property

        Public ReadOnly Property ActiveWindow As Window
            Get
                Return Me.ActiveWorkbook.Window
            End Get
        End Property

        ' There is no Excel process to end.
        Public Sub Quit()
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Private ReadOnly _application As Application

        Friend Sub New(ByVal application As Application)
            _application = application
        End Sub

        ' A new workbook has one sheet and becomes the active one.
        Public Function Add(Optional ByVal template As Object = Nothing) As Workbook
            _application.ActiveWorkbook = New Workbook(_application)
            Return _application.ActiveWorkbook
        End Function
    End Class

    Public Class Window
        Public Property Zoom As Object = 100
    End Class

    Public Class Workbook
        Friend ReadOnly Application As Application
        Friend ReadOnly Window As New Window
        Private ReadOnly _sheets As New List(Of Worksheet)
        Private _fileName As String
        Private _fileFormat As Object

        Friend Sub New(ByVal application As Application)
            Me.Application = application
            _sheets.Add(New Worksheet(Me))
        End Sub

        ' One-based, as in Excel.
        Public ReadOnly Property Worksheets(ByVal index As Object) As Worksheet
            Get
                Return _sheets(CInt(index) - 1)
            End Get
        End Property

        ' Without a format the book is an .xlsx; xlExcel8 makes an Excel 97-2003 .xls.
        Public Sub SaveAs(ByVal fileName As Object, Optional ByVal fileFormat As Object = Nothing)
            _fileName = CStr(fileName)
            _fileFormat = fileFormat
            Save()
        End Sub

        Public Sub Close(Optional ByVal saveChanges As Object = Nothing, Optional ByVal fileName As Object = Nothing, Optional ByVal routeWorkbook As Object = Nothing)
            If TypeOf saveChanges Is Boolean AndAlso CBool(saveChanges) Then
                Save()
            End If
        End Sub

        Private Sub Save()
            Dim book As IWorkbook
            If _fileFormat IsNot Nothing AndAlso CInt(_fileFormat) = XlFileFormat.xlExcel8 Then
                book = New HSSFWorkbook()
            Else
                book = New XSSFWorkbook()
            End If
            For Each sheet As Worksheet In _sheets
                sheet.WriteTo(book, book.CreateSheet())
            Next
            book.GetSheetAt(0).SetZoom(CInt(Window.Zoom), 100)
            Using stream As New IO.FileStream(_fileName, IO.FileMode.Create)
                book.Write(stream)
            End Using
        End Sub
    End Class

    Public Class Worksheet
        Friend ReadOnly Workbook As Workbook
        ' OLE colours (red in the low byte) by one-based row and column, as Interior.Color set them.
        Friend ReadOnly Colors As New Dictionary(Of (Row As Integer, Column As Integer), Integer)
        ' The program sizes all cells at once, so a sheet keeps one row height and one column width.
        Friend RowHeight As Object, ColumnWidth As Object

        Friend Sub New(ByVal workbook As Workbook)
            Me.Workbook = workbook
        End Sub

        ' All cells of the sheet.
        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 0, 0)
            End Get
        End Property

        ' One cell by its address, such as "A1".
        Public ReadOnly Property Range(ByVal cell1 As Object) As Range
            Get
                Dim address As String = CStr(cell1).ToUpperInvariant()
                Dim column As Integer = 0, index As Integer = 0
                While Char.IsLetter(address(index))
                    column = column * 26 + AscW(address(index)) - AscW("A"c) + 1
                    index += 1
                End While
                Return New Range(Me, CInt(address.Substring(index)), column)
            End Get
        End Property

        Friend Sub WriteTo(ByVal book As IWorkbook, ByVal sheet As ISheet)
            Dim styles As New Dictionary(Of Integer, ICellStyle)
            For Each cell In Colors
                Dim row As IRow = If(sheet.GetRow(cell.Key.Row - 1), sheet.CreateRow(cell.Key.Row - 1))
                row.CreateCell(cell.Key.Column - 1).CellStyle = FillStyle(book, cell.Value, styles)
                If RowHeight IsNot Nothing Then row.HeightInPoints = CSng(RowHeight)
                If ColumnWidth IsNot Nothing Then sheet.SetColumnWidth(cell.Key.Column - 1, CInt(CDbl(ColumnWidth) * 256))
            Next
        End Sub

        ' A solid fill in the exact colour for .xlsx, or in the nearest colour of the .xls palette.
        Private Shared Function FillStyle(ByVal book As IWorkbook, ByVal oleColor As Integer, ByVal styles As Dictionary(Of Integer, ICellStyle)) As ICellStyle
            Dim argb As Byte() = {255, CByte(oleColor And &HFF), CByte((oleColor >> 8) And &HFF), CByte((oleColor >> 16) And &HFF)}
            Dim palette As HSSFWorkbook = TryCast(book, HSSFWorkbook)
            Dim key As Integer = oleColor
            If palette IsNot Nothing Then key = palette.GetCustomPalette().FindSimilarColor(argb(1), argb(2), argb(3)).Indexed
            Dim style As ICellStyle = Nothing
            If Not styles.TryGetValue(key, style) Then
                style = book.CreateCellStyle()
                style.FillPattern = FillPattern.SolidForeground
                If palette IsNot Nothing Then
                    style.FillForegroundColor = CShort(key)
                Else
                    CType(style, XSSFCellStyle).SetFillForegroundColor(New XSSFColor(argb))
                End If
                styles.Add(key, style)
            End If
            Return style
        End Function
    End Class

    Public Class Range
        Private ReadOnly _sheet As Worksheet
        Private ReadOnly _row As Integer, _column As Integer

        ' Row and column 0 stand for all rows and all columns.
        Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer, ByVal column As Integer)
            _sheet = sheet
            _row = row
            _column = column
        End Sub

        ' Cells(row, column), counted from the sheet's first cell, as the program only calls it on Cells.
        Default Public ReadOnly Property Item(ByVal row As Object, ByVal column As Object) As Range
            Get
                Return New Range(_sheet, CInt(row), CInt(column))
            End Get
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(_sheet, _row, _column)
            End Get
        End Property

        Public WriteOnly Property RowHeight As Object
            Set(ByVal value As Object)
                _sheet.RowHeight = value
            End Set
        End Property

        Public WriteOnly Property ColumnWidth As Object
            Set(ByVal value As Object)
                _sheet.ColumnWidth = value
            End Set
        End Property

        Public Sub [Select]()
            _sheet.Workbook.Application.Selection = Me
        End Sub
    End Class

    Public Class Interior
        Private ReadOnly _sheet As Worksheet
        Private ReadOnly _row As Integer, _column As Integer

        Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer, ByVal column As Integer)
            _sheet = sheet
            _row = row
            _column = column
        End Sub

        Public WriteOnly Property Color As Object
            Set(ByVal value As Object)
                _sheet.Colors((_row, _column)) = CInt(value)
            End Set
        End Property
    End Class

End Namespace
