Imports System.Globalization
Imports System.Threading

Public Class NextReadTimeTests
    Private Shared ReadOnly At As Date = #2026-12-16 10:07:30# ' a Wednesday

    <Theory>
    <InlineData(0, 15, "00:05:00", "2026-12-16 10:20:00")>
    <InlineData(1, 2, "01:30:00", "2026-12-16 11:30:00")>
    <InlineData(2, 1, "06:00:00", "2026-12-17 06:00:00")>
    <InlineData(3, 1, "08:00:00", "2026-12-21 08:00:00")>
    <InlineData(4, 3, "07:00:00", "2027-02-15 07:00:00")>
    Public Sub SynchronousReadFollowsTheSynchroTimeOfEachUnit(ByVal Unit As Integer, ByVal Interval As Integer, ByVal Synchro As String, ByVal Expected As String)
        Dim TK As New ReportFunctions.NG_Task With {.FBoxType = 1, .ReportIntervalUnit = Unit, .ReportInterval = Interval, .SynchroTime = Synchro,
            .SynchroWeek = 1, .SynchroDay = 15, .SynchroMonth = 2}
        Dim LT As ReportFunctions.NG_Last

        Assert.Equal(Date.Parse(Expected), setNextReadTime(TK, LT, At))
        ' Besides returning the time, setNextReadTime must also store it in LT.SyncRead.
        Assert.Equal(Date.Parse(Expected), LT.SyncRead)
    End Sub

    <Fact>
    Public Sub MonthlyReadIsClampedToTheMonthsLastDay()
        Dim TK As New ReportFunctions.NG_Task With {.FBoxType = 1, .ReportIntervalUnit = 4, .ReportInterval = 1, .SynchroTime = "00:00:00", .SynchroDay = 31, .SynchroMonth = 1}
        Dim LT As ReportFunctions.NG_Last

        ' SynchroDay 31 has no day in February 2027, which is not a leap year, so it falls back to
        ' the 28th.
        Assert.Equal(#2027-02-28#, setNextReadTime(TK, LT, #2027-02-10#))
    End Sub

    <Fact>
    Public Sub AsynchronousReadIsOneIntervalAfterNow()
        Dim TK As New ReportFunctions.NG_Task With {.FBoxType = 1, .ReadSynchro = 1, .ReportIntervalUnit = 1, .ReportInterval = 2, .SynchroTime = "00:05:00"}
        Dim LT As ReportFunctions.NG_Last

        ' When ReadSynchro is 1, the synchro time is ignored and the result is simply now plus 2
        ' hours.
        Assert.Equal(At.AddHours(2), setNextReadTime(TK, LT, At))
    End Sub

    <Theory>
    <InlineData(0, "2026-12-17 02:00:00")>
    <InlineData(1, "2026-12-21 02:00:00")>
    <InlineData(2, "2027-01-01 02:00:00")>
    Public Sub HDLogFullReportIsPerDayWeekOrMonth(ByVal HDInterval As Integer, ByVal Expected As String)
        Dim Culture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Dim TK As New ReportFunctions.NG_Task With {.FBoxType = 0, .HDLogInterval = HDInterval, .HDLogReadTime = "02:00:00", .HDLogFullReport = 1,
            .ReportIntervalUnit = 0, .ReportInterval = 15, .SynchroTime = "00:00:00"}
        Dim LT As ReportFunctions.NG_Last
        Try
            ' The week start depends on the culture, so the test fixes it here and restores the
            ' old one in Finally, because tests share the thread.
            Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE") ' weeks start on Monday
            Assert.Equal(Date.Parse(Expected, CultureInfo.InvariantCulture), setNextReadTime(TK, LT, At))
            Assert.Equal(Date.Parse(Expected, CultureInfo.InvariantCulture), LT.HDLogFullRead)
        Finally
            Thread.CurrentThread.CurrentCulture = Culture
        End Try
    End Sub

    <Fact>
    Public Sub MonthShownAndSavedByTheFormStaysTheSame()
        Dim sFile As String = StartOnExample("Task1/ReportIntervalUnit=4", "Task1/ReportInterval=12", "Task1/SynchroMonth=3", "Task1/SynchroDay=1")
        Using Form As TaskForm = OpenForm()
            Assert.Equal("March", Form.cmbSynchroMonth.Text)
            ' The next reading shown on the form must fall on 1 March, matching the month and day
            ' that were set.
            Assert.StartsWith("01.03.", Form.txbNextSyncReading.Text)
            Form.ApplyTaskModif.PerformClick()
        End Using

        ' Reading the file back after Apply checks that the month shown by name is still saved as
        ' the number 3.
        ReadTaskFromFile(sFile)
        Assert.Equal(3, Task(1).SynchroMonth)
        Using Form As TaskForm = OpenForm()
            Assert.Equal("March", Form.cmbSynchroMonth.Text)
        End Using
    End Sub
End Class
