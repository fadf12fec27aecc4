''' <summary>
''' Checks that a task and its last-read times, written by WriteTaskToFile and read back by
''' ReadTaskFromFile, come back field for field equal, even with a semicolon and space in the name
''' and a slash in the directory, while task 1 keeps its example name. It also checks that the start
''' takes the selected task and mode from the file: Mode 0 opens the form on task 2 in View Mode
''' with its fields disabled.
''' </summary>
Public Class ReportFunctionsTests
    <Fact>
    Public Sub TaskWrittenToFileReadsBackEqual()
        Dim sFile As String = StartOnExample()
        Task(2).Name = "Boiler; Room 2"
        Task(2).OutFileDirectory = "Reports/Room 2"
        Task(2).ReportIntervalUnit = 4
        Task(2).SynchroMonth = 12
        Last(2).SyncRead = #2027-01-01 06:00:00#
        Last(2).HDLogFullRead = #2027-02-01 00:00:00#
        Dim Written As ReportFunctions.NG_Task = Task(2)
        Dim WrittenLast As ReportFunctions.NG_Last = Last(2)
        WriteTaskToFile(2, 0)

        ReadTaskFromFile(sFile)
        Assert.Equal(Written, Task(2))
        Assert.Equal(WrittenLast, Last(2))
        Assert.Equal("Boiler Temperatures", Task(1).Name)
    End Sub

    <Fact>
    Public Sub TheStartGivesTheFilesTasksSelectionAndModeToTheReportConfiguration()
        StartOnExample("General/SelectedTask=2", "General/Mode=0")
        Assert.Equal(16, NGApp.ExcelVersion)

        Using Form As TaskForm = OpenForm()
            Assert.Equal("Task 2 of 2", Form.TaskOfTasks.Text)
            Assert.Equal("Energy Meters", Form.txbTaskName.Text)
            Assert.Equal("Report Configuration - View Mode", Form.Text)
            Assert.False(Form.txbTaskName.Enabled)
            Assert.Equal(2, Form.cmbOutFileType.Items.Count)
        End Using
    End Sub
End Class
