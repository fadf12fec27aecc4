' A STAND-IN FOR EXCEL. Excel and its interop assembly are not on these machines, so this assembly
' takes the place of Microsoft.Office.Interop.Excel, with only the types and members that
' ExcelModule uses. NPOI holds the workbooks and writes .xls and .xlsx; PdfPig writes the PDF.
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports UglyToad.PdfPig.Content
Imports UglyToad.PdfPig.Core
Imports UglyToad.PdfPig.Fonts.Standard14Fonts
Imports UglyToad.PdfPig.Writer

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlSheetVisibility
        xlSheetVisible = -1
    End Enum

    Public Enum XlSaveAsAccessMode
        xlNoChange = 1
    End Enum

    Public Enum XlFixedFormatQuality
        xlQualityStandard = 0
    End Enum

    Public Enum XlFixedFormatType
        xlTypePDF = 0
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    Public Enum XlBorderWeight
        xlMedium = -4138
    End Enum

    Public Enum XlColorIndex
        xlColorIndexAutomatic = -4105
    End Enum

    ''' <summary>The Excel program, found by CreateObject("Excel.Application").</summary>
    <ProgId("Excel.Application")>
    Public Class Application
        ''' <summary>
        ''' This stub always answers "16.0". Excel reports the version of the copy that runs.
        ''' </summary>
        Public ReadOnly Property Version As String = "16.0"
        ''' <summary>
        ''' The stub never reads this value, so False suppresses nothing. In Excel it turns off
        ''' alerts and confirmation prompts.
        ''' </summary>
        Public Property DisplayAlerts As Boolean = True
        Public ReadOnly Property Workbooks As New Workbooks

        ''' <summary>
        ''' The body is empty here. In Excel, Quit ends the Excel process.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        ''' <summary>Loads an .xls or .xlsx file.</summary>
        Public Function Open(ByVal Filename As String) As Workbook
            ' This opens only what NPOI can load, and it takes none of Excel's optional arguments,
            ' such as a password or read-only flag.
            Using fs As FileStream = File.OpenRead(Filename)
                Return New Workbook(WorkbookFactory.Create(fs))
            End Using
        End Function

        ''' <summary>A new workbook with one sheet, Sheet1.</summary>
        Public Function Add() As Workbook
            Dim Book As IWorkbook = New NPOI.XSSF.UserModel.XSSFWorkbook
            Book.CreateSheet("Sheet1")
            Return New Workbook(Book)
        End Function
    End Class

    Public Class Workbook
        Friend Book As IWorkbook

        Friend Sub New(ByVal Book As IWorkbook)
            Me.Book = Book
        End Sub

        Public ReadOnly Property Sheets As Worksheets
            Get
                Return New Worksheets(Me)
            End Get
        End Property

        Public ReadOnly Property Worksheets As Worksheets
            Get
                Return Sheets
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                Return New Worksheet(Me, Book.GetSheetAt(Book.ActiveSheetIndex))
            End Get
        End Property

        ''' <summary>Writes the workbook as .xls or .xlsx, by the file's extension.</summary>
        Public Sub SaveAs(ByVal Filename As Object, Optional ByVal FileFormat As Object = Nothing, Optional ByVal Password As Object = Nothing,
                          Optional ByVal WriteResPassword As Object = Nothing, Optional ByVal ReadOnlyRecommended As Object = Nothing,
                          Optional ByVal CreateBackup As Object = Nothing, Optional ByVal AccessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange)
            ' FileFormat, Password and the other arguments are ignored, and the extension alone
            ' picks the format. A change of format keeps only values, merged cells, visibility and
            ' the active sheet, and drops the styles that Excel would keep.
            Dim Xlsx As Boolean = Path.GetExtension(CStr(Filename)).ToLower = ".xlsx"
            If Xlsx <> TypeOf Book Is NPOI.XSSF.UserModel.XSSFWorkbook Then Book = CopyValues(If(Xlsx, New NPOI.XSSF.UserModel.XSSFWorkbook, New NPOI.HSSF.UserModel.HSSFWorkbook))
            Using fs As FileStream = File.Create(CStr(Filename))
                Book.Write(fs, False)
            End Using
        End Sub

        ' The other file format gets the sheets, their values and merged cells.
        Private Function CopyValues(ByVal Target As IWorkbook) As IWorkbook
            For i As Integer = 0 To Book.NumberOfSheets - 1
                Dim Source As ISheet = Book.GetSheetAt(i)
                Dim Sheet As ISheet = Target.CreateSheet(Source.SheetName)
                For Each Row As IRow In Source
                    For Each Cell As ICell In Row
                        Dim NewCell As ICell = CellUtil.GetCell(CellUtil.GetRow(Row.RowNum, Sheet), Cell.ColumnIndex)
                        If Cell.CellType = CellType.Numeric Then NewCell.SetCellValue(Cell.NumericCellValue) Else NewCell.SetCellValue(Cell.ToString)
                    Next
                Next
                For Each Region As CellRangeAddress In Source.MergedRegions
                    Sheet.AddMergedRegion(Region)
                Next
                Target.SetSheetHidden(i, If(Book.IsSheetHidden(i), SheetState.Hidden, SheetState.Visible))
            Next
            Target.SetActiveSheet(Book.ActiveSheetIndex)
            Return Target
        End Function

        ''' <summary>Writes a PDF of the visible sheets' cell values, a page or more a sheet.</summary>
        Public Sub ExportAsFixedFormat(ByVal Type As XlFixedFormatType, Optional ByVal Filename As Object = Nothing, Optional ByVal Quality As Object = Nothing,
                                       Optional ByVal IncludeDocProperties As Object = Nothing, Optional ByVal IgnorePrintAreas As Object = Nothing,
                                       Optional ByVal From As Object = Nothing, Optional ByVal [To] As Object = Nothing,
                                       Optional ByVal OpenAfterPublish As Object = Nothing, Optional ByVal FixedFormatExtClassPtr As Object = Nothing)
            ' Type, Quality, From, To and OpenAfterPublish are ignored, and only cell text is
            ' placed at fixed positions on A4 pages. Excel prints the formatting and page setup,
            ' and it opens the PDF when OpenAfterPublish is True.
            Dim Pdf As New PdfDocumentBuilder
            Dim Font As PdfDocumentBuilder.AddedFont = Pdf.AddStandard14Font(Standard14Font.Helvetica)
            Dim Formatter As New DataFormatter(CultureInfo.CurrentCulture)
            For i As Integer = 0 To Book.NumberOfSheets - 1
                If Book.IsSheetHidden(i) Then Continue For
                Dim Page As PdfPageBuilder = Pdf.AddPage(PageSize.A4)
                Dim Y As Double = 800
                For Each Row As IRow In Book.GetSheetAt(i)
                    If Y < 40 Then Page = Pdf.AddPage(PageSize.A4) : Y = 800
                    For Each Cell As ICell In Row
                        Dim Text As String = Formatter.FormatCellValue(Cell)
                        If Text.Length > 0 Then Page.AddText(Text, 9, New PdfPoint(30 + 70 * Cell.ColumnIndex, Y), Font)
                    Next
                    Y -= 14
                Next
            Next
            File.WriteAllBytes(CStr(Filename), Pdf.Build())
        End Sub

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing, Optional ByVal Filename As Object = Nothing, Optional ByVal RouteWorkbook As Object = Nothing)
            ' SaveChanges and Filename are ignored, so this never saves. Excel saves when
            ' SaveChanges is True.
            Book.Close()
        End Sub
    End Class

    Public Class Worksheets
        Private ReadOnly Owner As Workbook

        Friend Sub New(ByVal Owner As Workbook)
            Me.Owner = Owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Owner.Book.NumberOfSheets
            End Get
        End Property

        ''' <summary>A sheet by its number (from 1) or its name.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then Return New Worksheet(Owner, Owner.Book.GetSheet(CStr(Index)))
                Return New Worksheet(Owner, Owner.Book.GetSheetAt(CInt(Index) - 1))
            End Get
        End Property

        ''' <summary>A new sheet, placed before Before or after After.</summary>
        Public Function Add(Optional ByVal Before As Object = Nothing, Optional ByVal After As Object = Nothing,
                            Optional ByVal Count As Object = Nothing, Optional ByVal Type As Object = Nothing) As Worksheet
            ' Count and Type are ignored, and without Before or After the sheet goes last. Excel
            ' adds Count sheets before the active sheet.
            Dim Sheet As ISheet = Owner.Book.CreateSheet()
            If TypeOf Before Is Worksheet Then Owner.Book.SetSheetOrder(Sheet.SheetName, CType(Before, Worksheet).Index)
            If TypeOf After Is Worksheet Then Owner.Book.SetSheetOrder(Sheet.SheetName, CType(After, Worksheet).Index + 1)
            Return New Worksheet(Owner, Sheet)
        End Function
    End Class

    Public Class Worksheet
        Friend ReadOnly Owner As Workbook
        Friend ReadOnly Sheet As ISheet

        Friend Sub New(ByVal Owner As Workbook, ByVal Sheet As ISheet)
            Me.Owner = Owner
            Me.Sheet = Sheet
        End Sub

        Friend ReadOnly Property Index As Integer
            Get
                Return Owner.Book.GetSheetIndex(Sheet)
            End Get
        End Property

        Public Property Name As String
            Get
                Return Sheet.SheetName
            End Get
            Set(ByVal value As String)
                Owner.Book.SetSheetName(Index, value)
            End Set
        End Property

        Public WriteOnly Property Visible As XlSheetVisibility
            Set(ByVal value As XlSheetVisibility)
                Owner.Book.SetSheetHidden(Index, If(value = XlSheetVisibility.xlSheetVisible, SheetState.Visible, SheetState.Hidden))
            End Set
        End Property

        ''' <summary>All the sheet's cells; Cells(row, column) is one of them.</summary>
        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, 1048576, 16384)
            End Get
        End Property

        ''' <summary>The cells from the first to the last one that holds something.</summary>
        Public ReadOnly Property UsedRange As Range
            Get
                Dim R1 As Integer = Integer.MaxValue, C1 As Integer = Integer.MaxValue, R2, C2 As Integer
                For Each Row As IRow In Sheet
                    If Row.LastCellNum < 1 Then Continue For
                    R1 = Math.Min(R1, Row.RowNum + 1) : R2 = Math.Max(R2, Row.RowNum + 1)
                    C1 = Math.Min(C1, Row.FirstCellNum + 1) : C2 = Math.Max(C2, CInt(Row.LastCellNum))
                Next
                If R2 = 0 Then Return New Range(Me, 1, 1, 1, 1)
                Return New Range(Me, R1, C1, R2, C2)
            End Get
        End Property

        ''' <summary>The cells from Cell1 to Cell2, named as "B2".</summary>
        Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
            Get
                Dim First As New CellReference(CStr(Cell1).ToUpper)
                Dim Last As New CellReference(CStr(If(Cell2, Cell1)).ToUpper)
                Return New Range(Me, First.Row + 1, First.Col + 1, Last.Row + 1, Last.Col + 1)
            End Get
        End Property

        Public Sub [Select]()
            Owner.Book.SetActiveSheet(Index)
        End Sub

        ''' <summary>Saves the whole workbook, as Excel does.</summary>
        Public Sub SaveAs(ByVal Filename As String)
            Owner.SaveAs(Filename)
        End Sub
    End Class

    ''' <summary>A block of cells, rows R1 to R2 and columns C1 to C2, counted from 1.</summary>
    Public Class Range
        Private ReadOnly Owner As Worksheet
        Private ReadOnly R1, C1, R2, C2 As Integer

        Friend Sub New(ByVal Owner As Worksheet, ByVal R1 As Integer, ByVal C1 As Integer, ByVal R2 As Integer, ByVal C2 As Integer)
            Me.Owner = Owner
            Me.R1 = R1 : Me.C1 = C1 : Me.R2 = R2 : Me.C2 = C2
        End Sub

        ''' <summary>
        ''' Writes the cell at (row, column) of the block: a text that reads as a number in the
        ''' current culture is stored as that number.
        ''' </summary>
        Default Public WriteOnly Property Item(ByVal RowIndex As Object, ByVal ColumnIndex As Object) As Object
            Set(ByVal value As Object)
                Dim Number As Double
                Dim Cell As ICell = GetCell(R1 + CInt(RowIndex) - 1, C1 + CInt(ColumnIndex) - 1)
                If TypeOf value Is String AndAlso Double.TryParse(CStr(value), NumberStyles.Float, CultureInfo.CurrentCulture, Number) Then
                    Cell.SetCellValue(Number)
                ElseIf TypeOf value Is String OrElse Not IsNumeric(value) Then
                    Cell.SetCellValue(CStr(value))
                Else
                    Cell.SetCellValue(CDbl(value))
                End If
            End Set
        End Property

        Private Function GetCell(ByVal Row As Integer, ByVal Column As Integer) As ICell
            Return CellUtil.GetCell(CellUtil.GetRow(Row - 1, Owner.Sheet), Column - 1)
        End Function

        ' Every cell of the block, created where missing.
        Private Iterator Function AllCells() As IEnumerable(Of ICell)
            For Row As Integer = R1 To R2
                For Column As Integer = C1 To C2
                    Yield GetCell(Row, Column)
                Next
            Next
        End Function

        ''' <summary>The number of cells in the block.</summary>
        Public ReadOnly Property Count As Integer
            Get
                Return (R2 - R1 + 1) * (C2 - C1 + 1)
            End Get
        End Property

        ''' <summary>The first column of the block: its Count is the number of rows.</summary>
        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Owner, R1, C1, R2, C1)
            End Get
        End Property

        ''' <summary>The first row of the block: its Count is the number of columns.</summary>
        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Owner, R1, C1, R1, C2)
            End Get
        End Property

        Public Sub Merge()
            Owner.Sheet.AddMergedRegion(New CellRangeAddress(R1 - 1, R2 - 1, C1 - 1, C2 - 1))
        End Sub

        ''' <summary>The text of the block's first cell, which a merged block shows.</summary>
        Public WriteOnly Property FormulaR1C1 As Object
            Set(ByVal value As Object)
                Item(1, 1) = value
            End Set
        End Property

        ''' <summary>2 or -4131 left, 3 or -4108 center, 4 or -4152 right, else general.</summary>
        Public WriteOnly Property HorizontalAlignment As Object
            Set(ByVal value As Object)
                Dim Align As NPOI.SS.UserModel.HorizontalAlignment
                Select Case CInt(value)
                    Case 2, -4131 : Align = NPOI.SS.UserModel.HorizontalAlignment.Left
                    Case 3, -4108 : Align = NPOI.SS.UserModel.HorizontalAlignment.Center
                    Case 4, -4152 : Align = NPOI.SS.UserModel.HorizontalAlignment.Right
                    Case Else : Align = NPOI.SS.UserModel.HorizontalAlignment.General
                End Select
                For Each Cell As ICell In AllCells()
                    CellUtil.SetAlignment(Cell, Align)
                Next
            End Set
        End Property

        ''' <summary>1 or -4160 top, 2 or -4108 center, else bottom.</summary>
        Public WriteOnly Property VerticalAlignment As Object
            Set(ByVal value As Object)
                Dim Align As NPOI.SS.UserModel.VerticalAlignment
                Select Case CInt(value)
                    Case 1, -4160 : Align = NPOI.SS.UserModel.VerticalAlignment.Top
                    Case 2, -4108 : Align = NPOI.SS.UserModel.VerticalAlignment.Center
                    Case Else : Align = NPOI.SS.UserModel.VerticalAlignment.Bottom
                End Select
                For Each Cell As ICell In AllCells()
                    CellUtil.SetVerticalAlignment(Cell, Align)
                Next
            End Set
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font(AllCells, Owner.Owner.Book)
            End Get
        End Property

        ''' <summary>A border around the block's outline: medium or thin.</summary>
        Public Sub BorderAround(Optional ByVal LineStyle As Object = Nothing, Optional ByVal Weight As XlBorderWeight = XlBorderWeight.xlMedium,
                                Optional ByVal ColorIndex As XlColorIndex = XlColorIndex.xlColorIndexAutomatic, Optional ByVal Color As Object = Nothing)
            ' LineStyle and the colours are ignored, and any weight but medium draws thin. Excel
            ' draws the given weight and colour.
            Dim Border As BorderStyle = If(Weight = XlBorderWeight.xlMedium, BorderStyle.Medium, BorderStyle.Thin)
            Dim Region As New CellRangeAddress(R1 - 1, R2 - 1, C1 - 1, C2 - 1)
            RegionUtil.SetBorderTop(Border, Region, Owner.Sheet)
            RegionUtil.SetBorderBottom(Border, Region, Owner.Sheet)
            RegionUtil.SetBorderLeft(Border, Region, Owner.Sheet)
            RegionUtil.SetBorderRight(Border, Region, Owner.Sheet)
        End Sub
    End Class

    Public Class Font
        Private ReadOnly Cells As IEnumerable(Of ICell)
        Private ReadOnly Book As IWorkbook

        Friend Sub New(ByVal Cells As IEnumerable(Of ICell), ByVal Book As IWorkbook)
            Me.Cells = Cells
            Me.Book = Book
        End Sub

        Public WriteOnly Property Bold As Boolean
            Set(ByVal value As Boolean)
                ' A new default font with only bold set replaces each cell's font, so the name and
                ' size are reset. In Excel only the boldness changes.
                Dim NewFont As IFont = Book.CreateFont()
                NewFont.IsBold = value
                For Each Cell As ICell In Cells
                    CellUtil.SetFont(Cell, NewFont)
                Next
            End Set
        End Property
    End Class
End Namespace
