Imports System.IO
Imports System.Reflection
Imports IniParser
Imports IniParser.Model
''' <summary>
''' The application's settings, the report tasks and their task file (an ini file), the event log
''' and the trace.
''' </summary>
Module ReportFunctions
    ''' <summary>
    ''' One report task. Each stored field is a key of the same name in the task's [TaskN] section.
    ''' The run-time fields, marked NonSerialized, are never written to the task file.
    ''' </summary>
    <Serializable> Public Structure NG_Task
        <NonSerialized> Public IniIndex As Integer
        Public Name As String
        Public Enabled As Integer
        Public FBoxType As Integer
        Public FTPServer As String
        Public FTPUser As String
        Public FTPPassword As String
        Public FTPDirectory As String
        Public FTPPassivMode As Integer
        Public HDLogInterval As Integer
        Public HDLogFullReport As Integer
        Public HDLogMaxFiles As Integer
        Public HDLogReadTime As String
        Public DatFileName As String
        Public DatFileExtended As Integer
        Public DatFileExtension As String
        Public DatFileSeparator As Integer
        Public DatFileBackup As Integer
        Public DatFileBackupDir As String
        Public DatFileRemove As Integer
        Public DatFileExtendBackup As Integer
        Public ReportIntervalUnit As Integer
        Public ReportInterval As Integer
        Public SynchroTime As String
        Public SynchroDay As Integer
        Public SynchroWeek As Integer
        Public SynchroMonth As Integer
        Public ReadSynchro As Integer
        Public OutFileName As String
        Public OutFileCSVName As Integer
        Public OutFileExtended As Integer
        Public OutFileType As Integer
        Public OutFileSheet As String
        Public OutFileStartCell As String
        Public OutFileOrientation As Integer
        Public OutFileDirectory As String
        Public OutFileUseTemplate As Integer
        Public OutFileTemplate As String
        Public OpenOutFile As Integer
        Public OutFileExportAsPDF As Integer
        Public PostTaskEnabled As Integer
        Public PostTaskExecutable As String
        Public PostTaskArguments As String
        Public WriteOutIndex As Integer
        <NonSerialized> Public ReadCSVFileName As String
        <NonSerialized> Public WriteOutFileName As String
        <NonSerialized> Public WriteOutFileNamePDF As String
        <NonSerialized> Public TemporaryFile As String
        <NonSerialized> Public WriteTempFile As Boolean
        <NonSerialized> Public WriteAborted As Boolean
        <NonSerialized> Public FatalError As Boolean
        <NonSerialized> Public WriteError As String
    End Structure

    ''' <summary>The task's next read times, kept in its section of the task file.</summary>
    Public Structure NG_Last
        Public SyncRead As Date
        Public HDLogFullRead As Date
    End Structure

    ''' <summary>The application's settings. Mode 0 is view, 1 is edit and 2 is run.</summary>
    Public Class NG_App
        Public StartFile As String = ""
        Public Directory As String = ""
        Public DwnldDir As String = ""
        Public Tasks As Integer
        Public MaxTask As Integer
        Public SelectedTask As Integer
        Public Mode As Integer
        Public SingleShot As Integer
        Public ExcelVersion As Integer
        Public ExcelEnglish As Integer
        Public DaysNbr As Integer
        ' The program holds no licence, so it always runs in demo mode.
        Public ReadOnly LicenceDemo As Boolean = True
    End Class

    Public NGApp As New NG_App
    ' Slot 0 is the template of a new task; the user's tasks are 1 to NGApp.Tasks.
    Public Task(0) As NG_Task
    Public Last(0) As NG_Last
    ' The task shown in the Report Configuration.
    Public SelTask As Integer

    Private Const DateFormat As String = "yyyy-MM-dd HH:mm:ss"

    Private Function ReadIni(ByVal sFile As String) As IniData
        If File.Exists(sFile) Then Return New FileIniDataParser().ReadFile(sFile, Text.Encoding.UTF8)
        Return New IniData
    End Function

    Private Sub SaveIni(ByVal sFile As String, ByVal data As IniData)
        Call New FileIniDataParser().WriteFile(sFile, data, New Text.UTF8Encoding(False))
    End Sub

    Private Function IniSection(ByVal data As IniData, ByVal sSection As String) As KeyDataCollection
        If Not data.Sections.ContainsSection(sSection) Then data.Sections.AddSection(sSection)
        Return data(sSection)
    End Function

    ''' <summary>
    ''' Reads the task file into NGApp, Task() and Last(): [General], then the sections Task0 to
    ''' TaskMaxTask. A missing key reads as an empty text or 0.
    ''' </summary>
    Friend Sub ReadTaskFromFile(ByVal sFile As String)
        Dim data As IniData = ReadIni(sFile)
        Dim G As KeyDataCollection = IniSection(data, "General")
        Dim i As Integer

        NGApp.Tasks = CInt(Val(G("Tasks")))
        NGApp.MaxTask = CInt(Val(G("MaxTask")))
        NGApp.SelectedTask = CInt(Val(G("SelectedTask")))
        NGApp.Mode = CInt(Val(G("Mode")))
        NGApp.SingleShot = CInt(Val(G("SingleShot")))
        NGApp.ExcelEnglish = CInt(Val(G("ExcelEnglish")))
        NGApp.DaysNbr = CInt(Val(G("DaysNbr")))
        NGApp.DwnldDir = If(G("DwnldDir"), "")

        ReDim Task(NGApp.MaxTask)
        ReDim Last(NGApp.MaxTask)
        For i = 0 To NGApp.MaxTask
            Dim S As KeyDataCollection = IniSection(data, "Task" & i)
            ' A boxed copy is filled field by field, then stored back.
            Dim TK As ValueType = New NG_Task
            For Each F As FieldInfo In GetType(NG_Task).GetFields()
                If F.IsNotSerialized Then Continue For
                If F.FieldType Is GetType(String) Then F.SetValue(TK, If(S(F.Name), "")) Else F.SetValue(TK, CInt(Val(S(F.Name))))
            Next
            Task(i) = CType(TK, NG_Task)
            Task(i).IniIndex = i
            Task(i).WriteError = ""
            If IsDate(S("SyncRead")) Then Last(i).SyncRead = CDate(S("SyncRead"))
            If IsDate(S("HDLogFullRead")) Then Last(i).HDLogFullRead = CDate(S("HDLogFullRead"))
        Next
    End Sub

    ''' <summary>
    ''' Writes [General] Tasks and the settings and Last values of the tasks iFirst to iLast into the
    ''' task file. An iLast of 0 writes task iFirst alone.
    ''' </summary>
    Friend Sub WriteTaskToFile(ByVal iFirst As Integer, ByVal iLast As Integer)
        Dim data As IniData = ReadIni(NGApp.StartFile)
        Dim i As Integer

        If iLast = 0 Then iLast = iFirst
        IniSection(data, "General")("Tasks") = NGApp.Tasks
        For i = iFirst To iLast
            Dim S As KeyDataCollection = IniSection(data, "Task" & i)
            For Each F As FieldInfo In GetType(NG_Task).GetFields()
                If Not F.IsNotSerialized Then S(F.Name) = CStr(F.GetValue(Task(i)))
            Next
            S("SyncRead") = Format(Last(i).SyncRead, DateFormat)
            S("HDLogFullRead") = Format(Last(i).HDLogFullRead, DateFormat)
        Next
        SaveIni(NGApp.StartFile, data)
    End Sub

    ''' <summary>Writes one key of an ini file.</summary>
    Friend Sub WriteIniFile(ByVal sFile As String, ByVal sSection As String, ByVal sValue As String, ByVal sKey As String)
        Dim data As IniData = ReadIni(sFile)
        IniSection(data, sSection)(sKey) = sValue
        SaveIni(sFile, data)
    End Sub

    ''' <summary>Removes a section of the task file: removeTask passes an empty content.</summary>
    Friend Sub WriteIniSection(ByVal sSection As String, ByVal sContent As String)
        Dim data As IniData = ReadIni(NGApp.StartFile)
        data.Sections.RemoveSection(sSection)
        SaveIni(NGApp.StartFile, data)
    End Sub

    ''' <summary>
    ''' Computes the task's first read time after dFrom (now by default) into LT.SyncRead and
    ''' returns it. A synchronous task reads at the SynchroTime phase of its interval unit (0
    ''' minutes, 1 hours, 2 day, 3 week, 4 months); an asynchronous one an interval after now. For
    ''' an HD Log task LT.HDLogFullRead is the next full report; with 'Full Report Only' it is the
    ''' next read too.
    ''' </summary>
    Friend Function setNextReadTime(ByRef TK As NG_Task, ByRef LT As NG_Last, Optional ByVal dFrom As Date = Nothing) As Date
        Dim T() As String = (If(TK.SynchroTime, "") & "::").Split(":"c)
        Dim H As Integer = CInt(Val(T(0)))
        Dim M As Integer = CInt(Val(T(1)))
        Dim S As Integer = CInt(Val(T(2)))
        Dim N As Integer = Math.Max(TK.ReportInterval, 1)
        Dim NextRead As Date
        Dim i As Integer

        If dFrom = Nothing Then dFrom = Now
        If TK.ReadSynchro <> 0 Then
            Select Case TK.ReportIntervalUnit
                Case 0 : NextRead = dFrom.AddMinutes(N)
                Case 1 : NextRead = dFrom.AddHours(N)
                Case 2 : NextRead = dFrom.AddDays(N)
                Case 3 : NextRead = dFrom.AddDays(N * 7)
                Case Else : NextRead = dFrom.AddMonths(N)
            End Select
        Else
            Select Case TK.ReportIntervalUnit
                Case 0 ' every N minutes at second S, the minute being M modulo N
                    NextRead = dFrom.Date.AddHours(dFrom.Hour).AddMinutes(dFrom.Minute).AddSeconds(S)
                    While NextRead <= dFrom OrElse NextRead.Minute Mod N <> M Mod N
                        NextRead = NextRead.AddMinutes(1)
                    End While
                Case 1 ' every N hours at M:S, the hour being H modulo N
                    NextRead = dFrom.Date.AddHours(dFrom.Hour).AddMinutes(M).AddSeconds(S)
                    While NextRead <= dFrom OrElse NextRead.Hour Mod N <> H Mod N
                        NextRead = NextRead.AddHours(1)
                    End While
                Case 2, 3 ' each day, or each week on day SynchroWeek (Sunday = 0), at H:M:S
                    NextRead = dFrom.Date.AddHours(H).AddMinutes(M).AddSeconds(S)
                    While NextRead <= dFrom OrElse (TK.ReportIntervalUnit = 3 AndAlso NextRead.DayOfWeek <> TK.SynchroWeek)
                        NextRead = NextRead.AddDays(1)
                    End While
                Case Else ' day SynchroDay at H:M:S of the months that are SynchroMonth modulo N
                    For i = 0 To 24
                        Dim dMonth As Date = dFrom.Date.AddDays(1 - dFrom.Day).AddMonths(i)
                        If dMonth.Month Mod N <> TK.SynchroMonth Mod N Then Continue For
                        NextRead = dMonth.AddDays(Math.Min(Math.Max(TK.SynchroDay, 1), Date.DaysInMonth(dMonth.Year, dMonth.Month)) - 1).AddHours(H).AddMinutes(M).AddSeconds(S)
                        If NextRead > dFrom Then Exit For
                    Next
            End Select
        End If

        If TK.FBoxType = 0 Then
            T = (If(TK.HDLogReadTime, "") & "::").Split(":"c)
            LT.HDLogFullRead = dFrom.Date.AddHours(Val(T(0))).AddMinutes(Val(T(1))).AddSeconds(Val(T(2)))
            While LT.HDLogFullRead <= dFrom OrElse
                (TK.HDLogInterval = 1 AndAlso LT.HDLogFullRead.DayOfWeek <> Globalization.CultureInfo.CurrentCulture.DateTimeFormat.FirstDayOfWeek) OrElse
                (TK.HDLogInterval > 1 AndAlso LT.HDLogFullRead.Day <> 1)
                LT.HDLogFullRead = LT.HDLogFullRead.AddDays(1)
            End While
            If TK.HDLogFullReport <> 0 Then NextRead = LT.HDLogFullRead
        End If
        LT.SyncRead = NextRead
        Return NextRead
    End Function

    ''' <summary>Records the created report as the task's latest report.</summary>
    Friend Sub addNewReportFile(ByVal iTask As Integer, ByVal sFile As String)
        WriteIniFile(NGApp.StartFile, "Task" & iTask, sFile, "LastReport")
    End Sub

    Private Sub AppendLine(ByVal sLogFile As String, ByVal sText As String)
        Try
            File.AppendAllText(sLogFile, Format(Now, "dd.MM.yyyy HH:mm:ss") & " " & sText & Environment.NewLine)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>The event log, beside the task file.</summary>
    Friend Sub newLogEvent(ByVal sText As String)
        AppendLine(Path.ChangeExtension(NGApp.StartFile, ".events.log"), sText)
    End Sub

    ''' <summary>The trace, beside the task file.</summary>
    Friend Sub tracePribeTec(ByVal sTitle As String, ByVal sText As String)
        AppendLine(Path.ChangeExtension(NGApp.StartFile, ".trace.log"), sTitle & " : " & sText)
    End Sub
End Module
