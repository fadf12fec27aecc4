''' <summary>
''' Drives the Report Configuration form over a fresh copy of the example task file and reads the
''' file back to see what each button saved. Apply writes at once, and Next saves the current task's
''' pending edits before moving on. Duplicate copies the current task with its unsaved edits and
''' appends "(copy)" to the name, while New takes Task(0)'s defaults and is named "New Task N".
''' Delete renumbers the later tasks and drops the last [TaskN] section. View mode (Mode=0) leaves
''' the file byte for byte unchanged, and choosing HD Log shows the HD log controls.
''' </summary>
Public Class TaskFormTests
    <Fact>
    Public Sub ChangedFieldReachesTheTaskFileAfterApplyAndAfterNext()
        Dim sFile As String = StartOnExample()
        Using Form As TaskForm = OpenForm()
            Form.txbOutFileDir.Text = "Reports/Boiler"
            Form.ApplyTaskModif.PerformClick()
            ReadTaskFromFile(sFile)
            Assert.Equal("Reports/Boiler", Task(1).OutFileDirectory)

            Form.cmbSeparator.SelectedIndex = 3
            Form.NextTask.PerformClick()
            Assert.Equal("Task 2 of 2", Form.TaskOfTasks.Text)
            Assert.True(Form.txbLocalDir.Enabled)
        End Using
        ReadTaskFromFile(sFile)
        Assert.Equal(3, Task(1).DatFileSeparator)
        Assert.Equal("Energy Meters", Task(2).Name)
    End Sub

    <Fact>
    Public Sub NewDuplicateAndRemoveChangeTheTaskFile()
        Dim sFile As String = StartOnExample()
        Using Form As TaskForm = OpenForm()
            Form.txbOutFileDir.Text = "Reports/Copied"
            Form.btnDuplicateTask.PerformClick()
            Form.btnDuplicateTask.PerformClick()
            Form.btnNewTask.PerformClick()
            Assert.Equal("Task 5 of 5", Form.TaskOfTasks.Text)
            ReadTaskFromFile(sFile)
            Assert.Equal(5, NGApp.Tasks)
            Assert.Equal("Reports/Copied", Task(1).OutFileDirectory)
            Assert.Equal("Boiler Temperatures (copy)", Task(3).Name)
            Assert.Equal("Boiler Temperatures (copy)", Task(4).Name)
            Assert.Equal("New Task 5", Task(5).Name)
            Assert.Equal(Task(0).OutFileDirectory, Task(5).OutFileDirectory)

            Form.FirstTask.PerformClick()
            Form.LastTask.PerformClick()
            Assert.Equal("Task 5 of 5", Form.TaskOfTasks.Text)
            Form.FirstTask.PerformClick()
            Form.NextTask.PerformClick()
            Form.btnDeleteTask.PerformClick()
        End Using
        ReadTaskFromFile(sFile)
        Assert.Equal(4, NGApp.Tasks)
        Assert.Equal("Boiler Temperatures (copy)", Task(2).Name)
        Assert.Equal("New Task 5", Task(4).Name)
        Assert.DoesNotContain("[Task5]", IniText(sFile))
    End Sub

    <Fact>
    Public Sub ViewModeSavesNothing()
        Dim sFile As String = StartOnExample("General/Mode=0")
        Dim sBefore As String = IniText(sFile)
        Using Form As TaskForm = OpenForm()
            Form.txbTaskName.Text = "Changed"
            Form.NextTask.PerformClick()
            Form.CloseTask.PerformClick()
        End Using
        Assert.Equal(sBefore, IniText(sFile))
    End Sub

    <Fact>
    Public Sub FBoxSwitchShowsTheHDLogControls()
        StartOnExample()
        Using Form As TaskForm = OpenForm()
            Assert.False(Form.gpbHDLog.Visible)
            Form.ckbSynchro.Checked = True
            Assert.EndsWith("from the last reading.", Form.lblReadingMode.Text)
            Form.rbtHDLog.Checked = True
            Assert.True(Form.gpbHDLog.Visible)
            Assert.True(Form.txbMaxFiles.Visible)
            Assert.NotEqual("", Form.txbHDLogNext.Text)
            Assert.False(Form.ckbRemoveFile.Visible)
            Assert.StartsWith("HD Log", Form.lblAppTypeText.Text)
        End Using
    End Sub
End Class
