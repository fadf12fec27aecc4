' Converts a separated-value text file into an Excel workbook through COM automation. readDataFile
' opens the text file and calls OpenNewExcelFile to start Excel and choose a workbook and sheet,
' then SetStartCell to fix the first cell, then WriteCell once per line; afterwards it archives or
' deletes the source and calls StopExcel to save, optionally export a PDF, shut Excel down and
' register the report. The application, workbook, sheet, write cursor and orientation are module
' fields shared by these calls, so one sequence must finish before the next starts. Other routines
' read the installed Excel version, show a sheet's used range, write a sample formatted table and
' update a sheet through OLE DB.
Option Strict Off
Option Explicit On 
Imports Microsoft.Office.Interop
Imports System.IO
Module ExcelModule
    Private xlApp As Excel.Application
    Private xlWorkBook As Excel.Workbook
    Private xlWorkSheet As Excel.Worksheet
    Private xlSheets As Excel.Worksheets
    Private xlSelSheet As Object
    ''' <summary>
    ''' Passed for optional COM arguments so that Excel uses its own default for each of them.
    ''' </summary>
    Private misValue As Object = System.Reflection.Missing.Value
    Private xlFileName As String
    ''' <summary>
    ''' Set by SetStartCell from the task's orientation and read by WriteCell for every value.
    ''' </summary>
    Private Vertical As Boolean = True
    ''' <summary>
    ''' Excel row and column (1-based) where the next input line begins; WriteCell moves one of them
    ''' forward after each line.
    ''' </summary>
    Private xlL, xlC As Integer
    ''' <summary>
    ''' Last row and last column of a 12 by 6 cell window measured from the start cell; WriteCell
    ''' uses them only in demo mode.
    ''' </summary>
    Private xlLMax As Integer
    Private xlCMax As Integer
    ''' <summary>
    ''' Loop counters shared at module level by OpenNewExcelFile, SetStartCell and StopExcel.
    ''' </summary>
    Private I, Ln As Integer
    Private DTFI As System.Globalization.DateTimeFormatInfo
    ''' <summary>
    ''' Set in OpenNewExcelFile to today minus DaysNbr plus one days; with DaysNbr 7 on the 10th of
    ''' a month it becomes the 2nd.
    ''' </summary>
    Private FirstDay As Date

    ''' <summary>
    ''' Starts Excel only to read its major version: Val takes the leading number of the version
    ''' string, so "16.0" gives 16. On failure it returns 0 and fills sError. In both cases the
    ''' Finally block quits and releases Excel after the return value has been computed.
    ''' </summary>
    Friend Function testExcelApplication(ByRef sError As String) As Integer
        Dim Version As Integer = 0
        Try
            If NGApp.ExcelEnglish > 0 Then
                ' The culture change stays on this thread after the call, so later formatting of
                ' numbers and dates by the program also uses en-US.
                System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
                tracePribeTec("Excel Application", "Set CurrentCulture = en-US")
            End If
            xlApp = CreateObject("Excel.application")
            Version = Val(xlApp.Version)
            Return Version
        Catch ex As Exception
            sError = "Could not find Excel Application : " & ex.Message
        Finally
            If xlApp IsNot Nothing Then
                xlApp.Quit()
                releaseObject(xlApp)
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the whole file was written and StopExcel saved the workbook. If
    ''' OpenNewExcelFile fails without setting WriteAborted, no lines are written, but the source is
    ''' still archived or deleted below and the function ends by returning False. A read or write
    ''' error returns early and keeps the source file.
    ''' </summary>
    Friend Function readDataFile(ByVal sFile As String, ByRef TK As NG_Task) As Boolean
        Dim sArchiveFile As String
        Dim Counter As Integer
        Dim oReader As System.IO.StreamReader = Nothing

        Try
            Counter = -1
            ' Only a workbook opened by this call is saved or closed below.
            xlWorkBook = Nothing
            oReader = File.OpenText(sFile)
            If Not oReader.EndOfStream Then
                If OpenNewExcelFile(TK, Counter) = True Then
                    SetStartCell(TK)
                    While Not oReader.EndOfStream
                        ' Each text line becomes one row or one column of cells, depending on the
                        ' orientation chosen in SetStartCell.
                        WriteCell(oReader.ReadLine(), TK.DatFileSeparator)
                        ' Lets the UI process messages between lines, because a large file can
                        ' take a long time through COM.
                        My.Application.DoEvents()
                    End While
                Else
                    If TK.WriteAborted = True Then
                        Return False
                    End If
                End If
            End If
        Catch ex As Exception
            tracePribeTec("Read CSV File", "Reading File Error : " & ex.Message)
            ' The source file stays in place, and the output is closed without saving.
            TK.WriteAborted = True
            TK.FatalError = True
            TK.WriteError = "Reading File Error : " & ex.Message
            If xlWorkBook IsNot Nothing Then StopExcel(TK, False)
            Return False
        Finally
            If oReader IsNot Nothing Then
                oReader.Close()
                oReader.Dispose()
            End If
        End Try

        Try
            If TK.DatFileBackup <> 0 Then
                If TK.DatFileExtendBackup Then
                    ' A timestamp is inserted before the extension, so data.csv becomes
                    ' data_<ddMMyyyy>_<HHmmss>.csv and earlier archives are not replaced.
                    sArchiveFile = Path.Combine(TK.DatFileBackupDir, Path.GetFileNameWithoutExtension(sFile) & "_" & Format(Now, "ddMMyyyy_HHmmss") & Path.GetExtension(sFile))
                Else
                    sArchiveFile = Path.Combine(TK.DatFileBackupDir, Path.GetFileName(sFile))
                End If
                Try
                    ' The overwrite flag replaces an archive of the same name, which can happen
                    ' when the timestamp is not added.
                    My.Computer.FileSystem.MoveFile(sFile, sArchiveFile, True) 'move the file in the Archive directory
                    tracePribeTec("Read CSV File", "Make a Backup : " & sArchiveFile)
                Catch ex As Exception
                    tracePribeTec("Read CSV File", "Backup Error : " & ex.Message)
                End Try
            Else
                Try
                    File.Delete(sFile) 'Delete the File
                Catch ex As Exception
                    tracePribeTec("Read CSV File", "Delete Error : " & ex.Message)
                End Try
            End If
            ' True is returned only when StopExcel succeeds; otherwise the result is False. An empty
            ' file opens no workbook, so nothing is saved for it.
            If xlWorkBook IsNot Nothing AndAlso StopExcel(TK, True) = True Then
                tracePribeTec("Read CSV File", "Close the Output file : " & TK.WriteOutFileName)
                Return True
            End If
        Catch ex As Exception
            tracePribeTec("Read CSV File", "Delete/Backup Error : " & ex.Message)
        Finally
        End Try

    End Function
    ''' <summary>
    ''' Resets the task's abort and error state, then builds the output name from a base, an
    ''' optional suffix and an extension. When a template is configured it copies the template to a
    ''' temporary file. It then starts Excel and sets xlWorkBook and xlWorkSheet for the write. It
    ''' returns True as soon as a worksheet is chosen, and False when the directory or the template
    ''' copy cannot be opened.
    ''' </summary>
    Friend Function OpenNewExcelFile(ByRef TK As NG_Task, Optional ByVal Counter As Integer = -1) As Boolean
        TK.WriteAborted = False
        TK.WriteError = ""

        DTFI = New System.Globalization.DateTimeFormatInfo
        DTFI.ShortDatePattern = "dd.MM.yyyy"
        FirstDay = DateAdd(DateInterval.Day, -NGApp.DaysNbr - 1, Now.Date)

        Try
            If Not Directory.Exists(TK.OutFileDirectory) Then Directory.CreateDirectory(TK.OutFileDirectory) 'create the directory 
        Catch ex As Exception
            TK.WriteAborted = True
            TK.FatalError = True
            TK.WriteError = "Create the Directory Error : " & ex.Message
            tracePribeTec("Open Excel File", "Create the Directory Error : " & ex.Message)
            Return False
        End Try

        'The base of the FileName

        If TK.OutFileCSVName Then
            xlFileName = TK.ReadCSVFileName
        Else
            xlFileName = TK.OutFileName
        End If

        'extend the file name
        Select Case TK.OutFileExtended
            Case 1
                xlFileName &= "_" & TK.WriteOutIndex
                TK.WriteOutIndex += 1
                WriteIniFile(NGApp.StartFile, "Task" & TK.IniIndex, TK.WriteOutIndex, "WriteOutIndex")
            Case 2
                xlFileName &= "_" & Format(Now.Date, "yyyyMMdd")
            Case 3
                xlFileName &= "_" & Format(Now, "HHmmss")
            Case 4
                xlFileName &= "_" & Format(Now, "yyyyMMdd_HHmmss")
            Case 5
                xlFileName &= "_" & Now.Year.ToString
        End Select
        'set the extension of the files
        If NGApp.ExcelVersion >= 12 Then
            If TK.OutFileUseTemplate = 1 Then
                xlFileName &= Path.GetExtension(TK.OutFileTemplate)
            Else
                If TK.OutFileType > 0 Then xlFileName &= ".xlsx" Else xlFileName &= ".xls"
            End If
        Else  'version 2003
            xlFileName &= ".xls"
        End If
        'Files paths
        TK.WriteOutFileName = Path.Combine(TK.OutFileDirectory, xlFileName)
        ' The PDF has the same base name in the same directory as the workbook.
        If TK.OutFileExportAsPDF > 0 Then TK.WriteOutFileNamePDF = Path.Combine(TK.OutFileDirectory, Path.GetFileNameWithoutExtension(xlFileName) & ".pdf")

        'test if the file is a template
        TK.WriteTempFile = False
        ' Without a template, the block below is skipped and a new empty workbook is created.
        If TK.OutFileUseTemplate = 0 Then GoTo StartExcel
            If File.Exists(TK.OutFileTemplate) Then
                Try
                    ' Excel works on a copy in the download directory, so the template file itself
                    ' is never changed; the copy has the same name as the output file.
                    TK.TemporaryFile = Path.Combine(NGApp.DwnldDir, xlFileName)
                    My.Computer.FileSystem.CopyFile(TK.OutFileTemplate, TK.TemporaryFile, True)
                    TK.WriteTempFile = True
                Catch ex As Exception
                    TK.WriteError = "Copy Template Error : " & ex.Message
                    TK.FatalError = True
                    TK.WriteTempFile = False
                    ' After a failed copy WriteTempFile is False, so a new workbook is created
                    ' instead of opening the template.
                    TK.TemporaryFile = TK.WriteOutFileName
                End Try
                tracePribeTec("Open Excel File", "Open Template File : " & TK.OutFileTemplate)
            Else
                ' A missing template is recorded as a fatal error, but the run goes on with a new
                ' empty workbook.
                TK.WriteError = "The Template File don't Exist !"
                TK.FatalError = True
                tracePribeTec("Open Excel File", "The Template File don't Exist : " & TK.OutFileName)
                tracePribeTec("Open Excel File", "A new empty File will be created")
            End If
StartExcel:
        xlApp = CreateObject("Excel.application")
        ' Stops Excel from showing dialogs during the automated open, save and close.
        xlApp.DisplayAlerts = False
        Dim xlOutFileSheet As String = TK.OutFileSheet

        If TK.WriteTempFile = True Then  'open the file if templateFile


            tracePribeTec("Write Excel File...", "Write into the Output File : " & Path.GetFileName(TK.TemporaryFile))
            Try
                xlWorkBook = xlApp.Workbooks.Open(TK.TemporaryFile)
            Catch ex As Exception
                TK.WriteError = "Open Template File Error : " & ex.Message
                ' This path returns False without setting WriteAborted.
                Return False
            End Try

            xlSelSheet = xlWorkBook.ActiveSheet
            ' A named sheet is looked up by a zero CompareTo result and returned at once when
            ' found. Otherwise a new sheet with that name is added after the last sheet.
            If xlOutFileSheet.Length <> 0 Then
                Ln = xlWorkBook.Sheets.Count
                For I = 1 To Ln
                    If xlWorkBook.Sheets.Item(I).Name.CompareTo(xlOutFileSheet) = 0 Then
                        xlWorkSheet = xlWorkBook.Sheets(I)
                        Return True
                    End If
                Next
                xlWorkSheet = xlWorkBook.Sheets.Add(System.Reflection.Missing.Value, xlWorkBook.Sheets(xlWorkBook.Sheets.Count), System.Reflection.Missing.Value, System.Reflection.Missing.Value)
                xlWorkSheet.Name = xlOutFileSheet
            Else
                ' A nonzero sheet count counts as True, so the first sheet of the template is
                ' used.
                If xlWorkBook.Sheets.Count Then xlWorkSheet = xlWorkBook.Sheets(1) _
                Else xlWorkSheet = xlWorkBook.Sheets.Add(System.Reflection.Missing.Value, xlWorkBook.Sheets(xlWorkBook.Sheets.Count), System.Reflection.Missing.Value, System.Reflection.Missing.Value)
            End If


        Else  'open a New Workbook
            tracePribeTec("Write Excel File...", "Open and write into a new Excel File")
            xlWorkBook = xlApp.Workbooks.Add
            xlWorkSheet = xlWorkBook.Sheets(1)
            If xlOutFileSheet.Length <> 0 Then xlWorkSheet.Name = xlOutFileSheet
            xlSelSheet = xlWorkSheet
        End If

        If IsNothing(xlWorkBook) Then
            tracePribeTec("Open Excel File", "Excel File is not Open : " & TK.OutFileName)
            Return False
        End If

        Return True
    End Function
    Friend Sub SetStartCell(ByRef TK As NG_Task)
        If IsNothing(xlWorkSheet) = True Then Exit Sub
        xlL = 1 : xlC = 1
        Dim sCellL As String
        Dim sCellC As String
        Try
            ' Substring(2) throws for texts shorter than two characters, which leads to the A1
            ' fallback. A lower-case "l" goes to the letter branch.
            If TK.OutFileStartCell.StartsWith("L") AndAlso TK.OutFileStartCell.Substring(2).Contains("C") Then
                'Style: LxCx
                sCellL = TK.OutFileStartCell.Substring(1, TK.OutFileStartCell.IndexOf("C") - 1)
                sCellC = TK.OutFileStartCell.Substring(TK.OutFileStartCell.IndexOf("C") + 1)
                xlL = CInt(sCellL)
                xlC = CInt(sCellC)
            Else
                'Style AxB
                xlC = 0
                For I = 0 To TK.OutFileStartCell.Length - 2 'parse the column letter
                    sCellC = TK.OutFileStartCell.Substring(I, 1).ToUpper
                    If Asc(sCellC) > 64 Then
                        xlC = xlC * 26 + (Asc(sCellC) - 64) 'calcul the column Number
                    Else
                        Exit For
                    End If
                Next
                sCellL = TK.OutFileStartCell.Substring(I)
                xlL = CInt(sCellL) 'Line Number
            End If
            If TK.OutFileOrientation = 0 Then Vertical = True Else Vertical = False 'define the writing orientation

        Catch ex As Exception
            xlL = 1
            xlC = 1
            TK.WriteError = "SetStartCell Error : " & ex.Message
        Finally
            ' Runs after success and after a fallback. A start of L3C5 gives a last row of 14 and
            ' a last column of 10.
            xlLMax = xlL + 12 - 1
            xlCMax = xlC + 6 - 1
        End Try

    End Sub
    ''' <summary>
    ''' Splits one line on the separator given by its code (0 ";", 1 ",", 2 space, 3 tab, any other
    ''' ";") and writes the fields to consecutive cells. Empty fields still take a cell, so column
    ''' positions are kept.
    ''' </summary>
    Friend Sub WriteCell(ByVal sValues As String, ByVal separator As Integer)
        Dim S As String()
        Dim sValue As String
        Dim sSeparator As String
        Dim C, L As Integer
        If IsNothing(xlWorkSheet) = True Then Exit Sub

        Select Case separator
            Case 0 : sSeparator = ";"
            Case 1 : sSeparator = ","
            Case 2 : sSeparator = " "
            Case 3 : sSeparator = vbTab
            Case Else : sSeparator = ";"
        End Select

        Try

            C = xlC : L = xlL   'start cell
            S = sValues.Split(sSeparator)
            For Each sValue In S
                ' In demo mode, absolute row 1 is always written in full. From row 2 on, any cell
                ' beyond the window set by SetStartCell gets "Demo limit" instead of its value.
                ' With start A1 this covers columns after F and rows after 12.
                If NGApp.LicenceDemo = True AndAlso L > 1 AndAlso (L > xlLMax Or C > xlCMax) Then sValue = "Demo limit"
                xlWorkSheet.Cells(L, C) = sValue
                ' When Vertical is True, one input line fills a row left to right and the next line
                ' starts one row down. Otherwise each line fills a column and the next line starts
                ' one column to the right.
                If Vertical Then C += 1 Else L += 1
            Next

            ' Moves the cursor so the next line starts one row down, or one column to the right
            ' when writing by column.
            If Vertical Then xlL += 1 Else xlC += 1
        Catch ex As Exception
            ' A failed write reaches readDataFile, which keeps the source file.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' With SaveFile True it makes the task's sheet visible and selected, replaces any existing
    ''' output file, saves and can also export a PDF. In every case it closes the workbook, then
    ''' quits and releases Excel in the Finally block. It returns True only when nothing set
    ''' WriteAborted. Because OpenNewExcelFile cleared that flag, only failures from this run count.
    ''' </summary>
    Friend Function StopExcel(ByRef TK As NG_Task, ByVal SaveFile As Boolean) As Boolean
        Try
            Select Case SaveFile
                Case True

                    Ln = xlWorkBook.Sheets.Count
                    For I = 1 To Ln
                        If xlWorkBook.Sheets.Item(I).Name.CompareTo(TK.OutFileSheet) = 0 Then
                            xlWorkBook.Sheets.Item(I).Visible = Excel.XlSheetVisibility.xlSheetVisible
                            xlWorkBook.Sheets.Item(I).Select()
                            Exit For
                        End If
                    Next
                    Try
                        ' Any earlier file at the output path is removed first, so SaveAs writes a
                        ' new file there.
                        If File.Exists(TK.WriteOutFileName) Then
                            tracePribeTec("Delete Excel File", "Delete the existing File : " & TK.WriteOutFileName)
                            File.Delete(TK.WriteOutFileName)
                        End If
                        xlWorkBook.SaveAs(TK.WriteOutFileName, , , , , , Excel.XlSaveAsAccessMode.xlNoChange)
                        ' Any nonzero flag counts as True under Option Strict Off.
                        If TK.OutFileExportAsPDF Then
                            Dim xlQuality As Excel.XlFixedFormatQuality = Excel.XlFixedFormatQuality.xlQualityStandard
                            Dim IncludeDocProperties As Boolean = True
                            Dim IgnorePrintAreas As Boolean = True
                            Dim OpenAfterPublish As Boolean = False

                            ' Exports the whole workbook: print areas are ignored, the page range
                            ' is left at its default and the PDF is not opened afterwards.
                            xlWorkBook.ExportAsFixedFormat(Excel.XlFixedFormatType.xlTypePDF, TK.WriteOutFileNamePDF, xlQuality, IncludeDocProperties, IgnorePrintAreas, misValue, misValue, OpenAfterPublish, misValue)

                        End If
                    Catch ex As Exception
                        ' A failed save or export is reported, and no report is registered below.
                        TK.WriteAborted = True
                        TK.FatalError = True
                        TK.WriteError = ex.Message
                    End Try

                Case Else

            End Select

            xlWorkBook.Close(misValue, misValue, misValue)

        Catch ex As Exception
            TK.WriteAborted = True
            TK.FatalError = True
            TK.WriteError = ex.Message
        Finally
            If xlApp IsNot Nothing Then
                xlApp.Quit()
            End If
            releaseObject(xlWorkSheet)
            releaseObject(xlWorkBook)
            releaseObject(xlApp)
        End Try

        Try 'delete the temporay File
            ' This runs after Excel is released. The temporary copy is deleted whatever the save
            ' result, and the output is recorded as the latest report only when it was written.
            If TK.WriteTempFile Then File.Delete(TK.TemporaryFile)
            ' A save or close failure set WriteAborted above, and the function returns False here
            ' before the report is registered.
            If TK.WriteAborted Then Return False
            'AjoutNouveau Rapport
            addNewReportFile(TK.IniIndex, TK.WriteOutFileName)
            'LastReport
            If NGApp.SingleShot = 1 AndAlso TK.OpenOutFile = 1 Then StartForm.viewLastReport(TK.WriteOutFileName)
            Return True
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Opens the workbook, shows the row and column counts of the sheet's used range in a message
    ''' box, then closes, quits and releases Excel.
    ''' </summary>
    Friend Sub ExcelRange(ByVal sFileName As String, ByVal sSheet As String)

        xlApp = New Excel.ApplicationClass
        xlWorkBook = xlApp.Workbooks.Open(sFileName)
        xlWorkSheet = xlWorkBook.Worksheets(sSheet)

        Dim Range As Excel.Range
        Range = xlWorkSheet.UsedRange
        MsgBox("UseRange = " & Range.Rows.Count & " Rows / " & Range.Columns.Count & " Columns")

        xlWorkBook.Close()
        xlApp.Quit()

        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)
    End Sub

    ''' <summary>
    ''' Writes a sample table into B4:E9 of the given sheet. It merges B2:E3 into a title cell,
    ''' bolds the header and total rows, draws a medium border around B2:E9 and saves back to the
    ''' same path.
    ''' </summary>
    Friend Sub ExcelFormatTest(ByVal sFileName As String, ByVal sSheet As String)
        Dim Range As Excel.Range

        xlApp = New Excel.ApplicationClass
        xlWorkBook = xlApp.Workbooks.Open(sFileName)
        xlWorkSheet = xlWorkBook.Worksheets(sSheet)

        xlWorkSheet.Cells(4, 2) = ""
        xlWorkSheet.Cells(4, 3) = "Student1"
        xlWorkSheet.Cells(4, 4) = "Student2"
        xlWorkSheet.Cells(4, 5) = "Student3"

        xlWorkSheet.Cells(5, 2) = "Term1"
        xlWorkSheet.Cells(5, 3) = "80"
        xlWorkSheet.Cells(5, 4) = "65"
        xlWorkSheet.Cells(5, 5) = "45"

        xlWorkSheet.Cells(6, 2) = "Term2"
        xlWorkSheet.Cells(6, 3) = "78"
        xlWorkSheet.Cells(6, 4) = "72"
        xlWorkSheet.Cells(6, 5) = "60"

        xlWorkSheet.Cells(7, 2) = "Term3"
        xlWorkSheet.Cells(7, 3) = "82"
        xlWorkSheet.Cells(7, 4) = "80"
        xlWorkSheet.Cells(7, 5) = "65"

        xlWorkSheet.Cells(8, 2) = "Term4"
        xlWorkSheet.Cells(8, 3) = "75"
        xlWorkSheet.Cells(8, 4) = "82"
        xlWorkSheet.Cells(8, 5) = "68"

        xlWorkSheet.Cells(9, 2) = "Total"
        xlWorkSheet.Cells(9, 3) = "315"
        xlWorkSheet.Cells(9, 4) = "299"
        xlWorkSheet.Cells(9, 5) = "238"

        ' The merged range holds the title, and the two alignment values apply to the whole merged
        ' cell.
        Range = xlWorkSheet.Range("b2", "e3") 'Mark List
        Range.Merge()
        Range.FormulaR1C1 = "MARK LIST"
        Range.HorizontalAlignment = 3
        Range.VerticalAlignment = 3

        Range = xlWorkSheet.Range("b4", "e4") 'head
        Range.Font.Bold = True
        Range = xlWorkSheet.Range("b9", "e9") 'Total
        Range.Font.Bold = True

        Range = xlWorkSheet.Range("b2", "e9")
        Range.BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic, Excel.XlColorIndex.xlColorIndexAutomatic)

        ' SaveAs called on the worksheet writes the whole workbook back over sFileName.
        xlWorkSheet.SaveAs(sFileName)
        xlWorkBook.Close()
        xlApp.Quit()

        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)
    End Sub

    ''' <summary>
    ''' ReleaseComObject drops the COM reference held by this wrapper, and GC.Collect then gathers
    ''' what remains. Because obj is passed ByVal, setting it to Nothing does not clear the module
    ''' field passed in.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the workbook as a database through the Jet 4.0 provider, where Sheet1$ names a sheet
    ''' and, with the provider's default header setting, the first row holds the column names. It
    ''' then sets the name column of rows with id 1. Errors are shown in a message box.
    ''' </summary>
    Friend Sub ExcelWithOLEDB(ByVal sFile As String)
        Dim command As OleDb.OleDbCommand
        Dim connection As OleDb.OleDbConnection = Nothing
        Dim connectionstring As String

        Try
            'Establish the connection for Excel
            command = New OleDb.OleDbCommand
            connectionstring = "provider=Microsoft.Jet.OLEDB.4.0; " _
            & "Data Source='" & sFile & "';Extended Properties=Excel 8.0;"

            connection = New OleDb.OleDbConnection(connectionstring)
            connection.Open()
            command.Connection = connection

            'Update the Excel File
            command.CommandText = "Update [Sheet1$] set name = 'New Name' where id=1"
            command.ExecuteNonQuery()
            connection.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' The connection is closed after a failed update too.
            If connection IsNot Nothing Then connection.Close()
        End Try
    End Sub


End Module
