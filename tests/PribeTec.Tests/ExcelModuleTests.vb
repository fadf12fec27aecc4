Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Public Class ExcelModuleTests
    ''' <summary>Task 1 of the example, changed by the settings, turns sCsv into its report.</summary>
    Private Function WriteReport(ByVal sCsv As String, ParamArray Settings() As String) As ReportFunctions.NG_Task
        ' Each setting has the form TaskN/Key=Value and names a key of a task's section in the
        ' task file before the program starts on it.
        StartOnExample(Settings)
        Dim sData As String = Path.Combine(NGApp.Directory, "Boiler_1.csv")
        File.WriteAllText(sData, sCsv)
        ' NG_Task is a structure, so TK is a copy of Task(1). The changes made to TK here do not
        ' reach the array.
        Dim TK As ReportFunctions.NG_Task = Task(1)
        TK.ReadCSVFileName = "Boiler_1"
        Assert.True(readDataFile(sData, TK))
        Return TK
    End Function

    Private Function ReadBack(ByVal sFile As String) As IWorkbook
        ' Using closes the file once WorkbookFactory.Create has loaded the workbook. The caller
        ' can then check the file or replace it.
        Using fs As FileStream = File.OpenRead(sFile)
            Return WorkbookFactory.Create(fs)
        End Using
    End Function

    Private Function CellText(ByVal Sheet As ISheet, ByVal sCell As String) As String
        Dim Ref As New CellReference(sCell)
        ' A missing row or cell gives Nothing instead of throwing, so an absent value fails the
        ' assertion that compares it.
        Return Sheet.GetRow(Ref.Row)?.GetCell(Ref.Col)?.ToString()
    End Function

    ''' <summary>
    ''' Orientation 0 writes each CSV line across a row, and 1 writes it down a column. For B3 with
    ''' 0, "T1;2.5;x" fills B3, C3 and D3, and the next line starts at B4. "L2C3" is row 2, column
    ''' 3, which is cell C2.
    ''' </summary>
    <Theory>
    <InlineData("B3", 0, "B3 C3 D3 B4")>
    <InlineData("B3", 1, "B3 B4 B5 C3")>
    <InlineData("L2C3", 0, "C2 D2 E2 C3")>
    Public Sub EachLineFillsARowOrAColumnFromTheStartCell(ByVal sStart As String, ByVal Orientation As Integer, ByVal sCells As String)
        Dim TK As ReportFunctions.NG_Task = WriteReport("T1;2.5;x" & vbCrLf & "4;5;6", "Task1/OutFileStartCell=" & sStart, "Task1/OutFileOrientation=" & Orientation)

        ' With the example's settings the report goes to Reports as an .xlsx, with the day's date
        ' added to the name.
        Assert.Equal(Path.Combine("Reports", "Boiler_" & Format(Now, "yyyyMMdd") & ".xlsx"), TK.WriteOutFileName)
        Dim Sheet As ISheet = ReadBack(TK.WriteOutFileName).GetSheet("Data")
        Dim Cells() As String = sCells.Split(" "c)
        Assert.Equal("T1", CellText(Sheet, Cells(0)))
        ' 2.5 comes back as a number, so a text that parses as a number is stored as one.
        Assert.Equal(2.5, Sheet.GetRow(New CellReference(Cells(1)).Row).GetCell(New CellReference(Cells(1)).Col).NumericCellValue)
        Assert.Equal("x", CellText(Sheet, Cells(2)))
        Assert.Equal("4", CellText(Sheet, Cells(3)))
    End Sub

    <Fact>
    Public Sub TemplateSheetReceivesTheValuesAndAMissingTemplateGivesANewWorkbook()
        Dim sTemplate As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".xls")
        Dim Template As New NPOI.HSSF.UserModel.HSSFWorkbook
        Template.CreateSheet("Cover").CreateRow(0).CreateCell(0).SetCellValue("Boiler Report")
        Template.CreateSheet("Data")
        Using fs As FileStream = File.Create(sTemplate)
            Template.Write(fs, False)
        End Using

        ' The template is an .xls, and the report takes that extension. The Cover sheet survives,
        ' and "1;2" from A2 puts 2 in B2.
        Dim TK As ReportFunctions.NG_Task = WriteReport("1;2", "Task1/OutFileUseTemplate=1", "Task1/OutFileTemplate=" & sTemplate, "Task1/OutFileStartCell=A2")
        Assert.Equal("", TK.WriteError)
        Assert.EndsWith(".xls", TK.WriteOutFileName)
        Dim Book As IWorkbook = ReadBack(TK.WriteOutFileName)
        Assert.Equal("Boiler Report", CellText(Book.GetSheet("Cover"), "A1"))
        Assert.Equal("2", CellText(Book.GetSheet("Data"), "B2"))
        ' The temporary file is gone after a successful run.
        Assert.False(File.Exists(TK.TemporaryFile))

        ' A missing template sets WriteError, but the values still go into a new workbook.
        TK = WriteReport("1;2", "Task1/OutFileUseTemplate=1", "Task1/OutFileTemplate=missing.xlsx", "Task1/OutFileStartCell=A2")
        Assert.Equal("The Template File don't Exist !", TK.WriteError)
        Assert.Equal("2", CellText(ReadBack(TK.WriteOutFileName).GetSheet("Data"), "B2"))
    End Sub

    <Fact>
    Public Sub IndexExtendedNameKeepsTheNextIndexAndTypeGivesXls()
        ' OutFileExtended=1 puts WriteOutIndex in the name (Boiler_4), and OutFileType=0 gives an
        ' .xls.
        Dim TK As ReportFunctions.NG_Task = WriteReport("1;2", "Task1/OutFileExtended=1", "Task1/WriteOutIndex=4", "Task1/OutFileType=0")

        Assert.Equal(Path.Combine("Reports", "Boiler_4.xls"), TK.WriteOutFileName)
        Assert.IsType(Of NPOI.HSSF.UserModel.HSSFWorkbook)(ReadBack(TK.WriteOutFileName))
        ' Reading the task file again shows that the index 4 was saved as 5 for the next report.
        ReadTaskFromFile(NGApp.StartFile)
        Assert.Equal(5, Task(1).WriteOutIndex)
        Assert.Contains("LastReport = " & TK.WriteOutFileName, IniText(NGApp.StartFile))
    End Sub

    <Fact>
    Public Sub PdfExportHoldsTheValues()
        Dim TK As ReportFunctions.NG_Task = WriteReport("Boiler;71.5", "Task1/OutFileExportAsPDF=1")

        Using Pdf As UglyToad.PdfPig.PdfDocument = UglyToad.PdfPig.PdfDocument.Open(TK.WriteOutFileNamePDF)
            Assert.Contains("Boiler", Pdf.GetPage(1).Text)
            Assert.Contains("71.5", Pdf.GetPage(1).Text)
        End Using
    End Sub

    <Fact>
    Public Sub ValuesOutsideTheDemoWindowReadDemoLimit()
        ' The input is 13 lines of the values 1 to 7, starting at B3, so it covers columns B to H
        ' and rows 3 to 15. G14 is the 6th value of the 12th line and keeps "6". H3 (7th value)
        ' and B15 (13th line) read "Demo limit". The window is therefore 6 values by 12 lines.
        Dim sLine As String = String.Join(";", Enumerable.Range(1, 7))
        Dim TK As ReportFunctions.NG_Task = WriteReport(String.Join(vbCrLf, Enumerable.Repeat(sLine, 13)), "Task1/OutFileStartCell=B3")

        Dim Sheet As ISheet = ReadBack(TK.WriteOutFileName).GetSheet("Data")
        Assert.Equal("6", CellText(Sheet, "G14"))
        Assert.Equal("Demo limit", CellText(Sheet, "H3"))
        Assert.Equal("Demo limit", CellText(Sheet, "B15"))
    End Sub

    <Fact>
    Public Sub SourceIsMovedToTheBackupWithTheExtendedNameOrDeleted()
        ' With DatFileExtendBackup=1 the source is moved into Backup under its name plus a date
        ' and a time in digits. It leaves its folder.
        WriteReport("1;2", "Task1/DatFileExtendBackup=1")
        Dim Backups() As String = Directory.GetFiles(Path.Combine(NGApp.Directory, "Backup"))
        Assert.Matches("Boiler_1_\d{8}_\d{6}\.csv$", Assert.Single(Backups))
        Assert.False(File.Exists(Path.Combine(NGApp.Directory, "Boiler_1.csv")))

        ' With DatFileBackup=0 the source is deleted, and no Backup folder is made.
        Dim TK As ReportFunctions.NG_Task = WriteReport("1;2", "Task1/DatFileBackup=0")
        Dim sData As String = Path.Combine(NGApp.Directory, "Boiler_1.csv")
        Assert.False(File.Exists(sData))
        Assert.False(Directory.Exists(Path.Combine(NGApp.Directory, "Backup")))

        ' An empty file is deleted too, and the report before it stays as it was.
        File.WriteAllText(sData, "")
        ' C2 holds 2, so the example writes "1;2" from B2 across a row.
        Assert.False(readDataFile(sData, TK))
        Assert.False(File.Exists(sData))
        Assert.Equal("2", CellText(ReadBack(TK.WriteOutFileName).GetSheet("Data"), "C2"))
    End Sub

    <Fact>
    Public Sub AFailedWriteKeepsTheSourceAndAFailedSaveRegistersNoReport()
        Dim sFile As String = StartOnExample()
        Dim sData As String = Path.Combine(NGApp.Directory, "Boiler_1.csv")
        File.WriteAllText(sData, "1;2")
        Dim TK As ReportFunctions.NG_Task = Task(1)
        TK.ReadCSVFileName = "Boiler_1"
        ' Sheet names cannot contain brackets. The write fails before any report exists and the
        ' source file is kept.
        TK.OutFileSheet = "Boiler [C]"
        Assert.False(readDataFile(sData, TK))
        Assert.StartsWith("Reading File Error", TK.WriteError)
        Assert.True(File.Exists(sData))
        Assert.False(File.Exists(TK.WriteOutFileName))

        ' The output name is taken by a folder, so the workbook cannot be saved.
        TK.OutFileSheet = "Data"
        ' A folder at the output path makes the save fail. No LastReport key is written then.
        Directory.CreateDirectory(TK.WriteOutFileName)
        Assert.False(readDataFile(sData, TK))
        Assert.NotEqual("", TK.WriteError)
        Assert.DoesNotContain("LastReport", IniText(sFile))
    End Sub

    <Fact>
    Public Sub FormatTestWritesTheMarkList()
        Dim sFile As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".xlsx")
        Dim Book As New NPOI.XSSF.UserModel.XSSFWorkbook
        Book.CreateSheet("Marks")
        Using fs As FileStream = File.Create(sFile)
            Book.Write(fs, False)
        End Using

        ' The mark list has its title merged over B2:E3 and bold in C4. There is 315 in C9 and a
        ' medium top border on B2.
        ExcelFormatTest(sFile, "Marks")
        Dim Sheet As ISheet = ReadBack(sFile).GetSheet("Marks")
        Assert.Equal("MARK LIST", CellText(Sheet, "B2"))
        Assert.Equal("B2:E3", Sheet.GetMergedRegion(0).FormatAsString())
        Assert.Equal(315, Sheet.GetRow(8).GetCell(2).NumericCellValue)
        Assert.True(Sheet.GetRow(3).GetCell(2).CellStyle.GetFont(Sheet.Workbook).IsBold)
        Assert.Equal(BorderStyle.Medium, Sheet.GetRow(1).GetCell(1).CellStyle.BorderTop)
    End Sub
End Class
