' A Windows Forms editor for the report tasks held in the shared Task and Last arrays. It shows
' one task at a time, picked by SelTask, and takes its view, edit or run mode from NGApp.Mode.
' LoadTask fills the controls from Task(SelTask) through the working pair EditTask and EditLast,
' and the LoadingTask flag keeps the change handlers from recomputing times meanwhile.
' saveTaskIfChanged reads the controls back and writes the task only when it differs, so the
' navigation, new, duplicate, apply, close and test handlers call it before SelTask moves or the
' form closes. Schedule handlers keep EditTask current and call NextReportTime, whose next reading
' time btnNextRead and btnPrevRead then step through. Tasks are added, duplicated and removed in
' the arrays, with NGApp.Tasks as the count, and the FTP part lists, downloads and runs the
' current task's PCD files once.
Partial Public Class TaskForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
        ' The navigator is bound to no data, and LoadTask sets its buttons and count. Mono's
        ' BindingNavigator still resets them after each click on an item it handles, so it is
        ' given none to handle.
        TaskNavigator.MoveFirstItem = Nothing
        TaskNavigator.MovePreviousItem = Nothing
        TaskNavigator.MoveNextItem = Nothing
        TaskNavigator.MoveLastItem = Nothing
        TaskNavigator.AddNewItem = Nothing
        TaskNavigator.DeleteItem = Nothing
        ' The designer leaves 'Test the Selected Task' hidden; LoadMode enables it in edit mode.
        btnTestTask.Visible = True
    End Sub

    Private Sub TaskForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' SelTask starts at the application's selected task; from here on only this form's buttons
        ' and task operations move it.
        SelTask = NGApp.SelectedTask
        cmbOutFileType.Items.Clear()
        ' Excel 12 and later offer xlsx as item 1, older versions only xls. LoadTask clamps a
        ' stored OutFileType to this list, so the list must be filled before LoadTask runs.
        If NGApp.ExcelVersion >= 12 Then
            cmbOutFileType.Items.Add("xls")
            cmbOutFileType.Items.Add("xlsx")
        Else
            cmbOutFileType.Items.Add("xls")
        End If
        '*
        '* read the TaskOfTasks ...
        Call LoadTask()
        '*
        '* Set variable to the secing mode ...
        Call LoadMode()
    End Sub

    Private Sub FirstTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstTask.Click
        ' The save must come before SelTask changes, because saveTaskIfChanged stores the controls
        ' into Task(SelTask); saving after the move would write one task's values over another.
        Call saveTaskIfChanged()
        SelTask = 1
        Call LoadTask()
        Call LoadMode()
    End Sub

    Private Sub PreviousTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousTask.Click
        ' Tasks are numbered from 1, so task 1 has no previous task and the click does nothing.
        If SelTask < 2 Then Exit Sub
        Call saveTaskIfChanged()
        SelTask -= 1
        Call LoadTask()
        Call LoadMode()
    End Sub

    Private Sub NextTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextTask.Click
        ' With a single allowed task there is nothing to move to; otherwise the move is taken only
        ' while SelTask is below the limit.
        If NGApp.MaxTask = 1 Then Exit Sub
        If SelTask < NGApp.MaxTask Then
            Call saveTaskIfChanged()
            SelTask += 1
            Call LoadTask()
            Call LoadMode()
        End If
    End Sub

    Private Sub LastTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastTask.Click
        ' The jump goes to the last existing task, NGApp.Tasks, after the same limit checks as
        ' NextTask_Click.
        If NGApp.MaxTask = 1 Then Exit Sub
        If SelTask < NGApp.MaxTask Then
            Call saveTaskIfChanged()
            SelTask = NGApp.Tasks
            Call LoadTask()
            Call LoadMode()
        End If
    End Sub

    Private Sub NewTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewTask.Click
        ' A new or duplicated task needs a free slot: with Tasks 3 and MaxTask 5 it proceeds, with
        ' Tasks 5 it does nothing.
        If NGApp.MaxTask = 1 Then Exit Sub
        If NGApp.Tasks < NGApp.MaxTask Then
            Call saveTaskIfChanged()
            Call makeNewTask(False)
        End If
    End Sub

    Private Sub DuplicateTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDuplicateTask.Click
        If NGApp.MaxTask = 1 Then Exit Sub
        If NGApp.Tasks < NGApp.MaxTask Then
            Call saveTaskIfChanged()
            Call makeNewTask(True)
        End If
    End Sub

    Private Sub DeleteTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteTask.Click
        ' The last remaining task is never removed, so at least one task always stays.
        If NGApp.Tasks > 1 Then
            Call removeTask()
        End If
    End Sub

    ''' <summary>
    ''' Sets the title and enables or disables the editing controls by NGApp.Mode: 0 view, 1 edit, 2
    ''' run, any other value closes the form. It runs after LoadTask, so in view and run mode it
    ''' turns off ApplyTaskModif and the task buttons that LoadTask turned on.
    ''' </summary>
    Public Sub LoadMode()
        If NGApp.Mode = 0 Then ' View Mode
            Me.Text = "Report Configuration - View Mode"

            ckbEnabled.Enabled = False
            btnTestTask.Enabled = False
            txbTaskName.Enabled = False
            gpbFBox.Enabled = False
            FTPServerPanel.Enabled = False
            PCDFilePanel.Enabled = False
            PCDREadingPanel.Enabled = False
            OutputPanel.Enabled = False
            PostTaskPanel.Enabled = False
            FTPPanel.Enabled = False
            ApplyTaskModif.Enabled = False
            btnDuplicateTask.Enabled = False
            btnNewTask.Enabled = False
            btnDeleteTask.Enabled = False
        ElseIf NGApp.Mode = 1 Then  ' Edit Mode
            ' In edit mode every editing button is enabled, whatever the task count; the click
            ' handlers still check Tasks against MaxTask themselves.
            Me.Text = "Report Configuration - Edit Mode"

            ckbEnabled.Enabled = True
            btnTestTask.Enabled = True
            txbTaskName.Enabled = True
            gpbFBox.Enabled = True
            FTPServerPanel.Enabled = True
            PCDFilePanel.Enabled = True
            PCDREadingPanel.Enabled = True
            OutputPanel.Enabled = True
            PostTaskPanel.Enabled = True
            FTPPanel.Enabled = True
            ApplyTaskModif.Enabled = True
            btnDuplicateTask.Enabled = True
            btnNewTask.Enabled = True
            btnDeleteTask.Enabled = True
        ElseIf NGApp.Mode = 2 Then  ' Readin Mode
            Me.Text = "Report Configuration - Run Mode"

            ckbEnabled.Enabled = False
            btnTestTask.Enabled = False
            txbTaskName.Enabled = False
            gpbFBox.Enabled = False
            FTPServerPanel.Enabled = False
            PCDFilePanel.Enabled = False
            PCDREadingPanel.Enabled = False
            OutputPanel.Enabled = False
            PostTaskPanel.Enabled = False
            FTPPanel.Enabled = False
            ApplyTaskModif.Enabled = False
            btnDuplicateTask.Enabled = False
            btnNewTask.Enabled = False
            btnDeleteTask.Enabled = False
        Else
            ' An unknown mode is reported and the form closed rather than left editable.
            MsgBox("Unknown Application Mode : " & NGApp.Mode)
            Me.Close()
        End If
        ' Runs in every mode, so the reading description always matches the loaded task.
        Call setReadingMode()
    End Sub

    ''' <summary>
    ''' Adds a task in the next free slot, either a copy of the current stored task or one built
    ''' from slot 0, which holds the defaults. It then selects it, writes it and reloads the form.
    ''' </summary>
    Private Sub makeNewTask(ByVal duplicated As Boolean)
        ' Repeats the callers' limit check so the array count never passes MaxTask.
        If NGApp.Tasks >= NGApp.MaxTask Then Exit Sub
        NGApp.Tasks += 1
        If duplicated Then
            ' Copies the stored Task(SelTask), which the caller's saveTaskIfChanged has just
            ' brought up to date with the controls.
            Task(NGApp.Tasks) = Task(SelTask)
            SelTask = NGApp.Tasks
            ' A name already ending in "(copy)" is kept as is. "Pump" becomes "Pump (copy)", while
            ' duplicating "Pump (copy)" gives the same name again rather than "Pump (copy)
            ' (copy)".
            If Not Task(SelTask).Name.EndsWith("(copy)") Then
                Task(SelTask).Name = Task(SelTask).Name & " (copy)"
            End If
        Else
            ' SelTask is moved first, so the template in slot 0 is put into the new slot.
            SelTask = NGApp.Tasks
            Task(SelTask) = Task(0)
            Task(SelTask).Name = "New Task " & NGApp.Tasks
        End If
        ' The source's IniIndex would still name its old slot, so it is reset to the task's own
        ' index.
        Task(SelTask).IniIndex = SelTask
        ' The new task's Last values come from slot 0 even for a duplicate, so a copy does not
        ' take over the source's reading times.
        Last(SelTask) = Last(0)
        Call newLogEvent("New Task created by the User.")

        ' Writes the new task at once, so it exists in the task file even if the form is closed
        ' without Apply.
        Call WriteTaskToFile(SelTask, 0)
        Call tracePribeTec("Task File : " & IO.Path.GetFileName(NGApp.StartFile), "Save Task File : " & NGApp.StartFile)
        '*
        '* read the TaskOfTasks ...
        Call LoadTask()
        '*
        '* Set variable to the secing mode ...
        Call LoadMode()
    End Sub

    ''' <summary>
    ''' Removes Task(SelTask) by shifting every later task and its Last entry down one slot and
    ''' shrinking the count. It then writes the file, blanks the section that has fallen off the end
    ''' and reloads the form.
    ''' </summary>
    Private Sub removeTask()
        Dim i As Integer
        '
        '* remiove Task ...
        For i = SelTask To NGApp.Tasks - 1
            ' With Tasks 3 and SelTask 2, Task(2) takes Task(3) and is renumbered 2. Removing the
            ' last task runs no iteration at all.
            Task(i) = Task(i + 1)
            Task(i).IniIndex = i
            Last(i) = Last(i + 1)
        Next
        ' After the shift, the old last slot is a duplicate of its neighbour and falls outside the
        ' count.
        NGApp.Tasks -= 1
        Call newLogEvent("Task " & SelTask & " removed by the User.")

        If SelTask > NGApp.Tasks Then SelTask = NGApp.Tasks
        ' When the last task was removed, SelTask is clamped, so removing task 3 of 3 selects task
        ' 2. The following writes then save the selected task and clear the ini section of the old
        ' last number, Task3 in that example.
        NGApp.SelectedTask = SelTask
        '
        '* Save configuration file ...
        Call WriteTaskToFile(SelTask, NGApp.Tasks)
        '
        '* remiove Task in ini file ...
        Call WriteIniSection("Task" & NGApp.Tasks + 1, "")
        '
        '* trace it ...
        Call tracePribeTec("Task File : " & IO.Path.GetFileName(NGApp.StartFile), "Save Task File : " & NGApp.StartFile)
        '*
        '* read the TaskOfTasks ...
        Call LoadTask()
        '*
        '* Set variable to the saving mode ...
        Call LoadMode()
    End Sub

    ''' <summary>
    ''' Fills every control from Task(SelTask) and Last(SelTask) through EditTask and EditLast, and
    ''' sets the navigation buttons for the position in the list.
    ''' </summary>
    Private Sub LoadTask()
        Dim TimeArray() As String
        Dim i As Integer

        ' Any failure, such as a stored index outside a combo box's items, ends up in the Catch.
        ' The controls after the failing step then keep the previous task's values.
        Try
            '
            '* Set the StripToolBar Task zone ...
            If NGApp.MaxTask > 1 Then
                ' With Tasks 3, MaxTask 5 and SelTask 3, Next and Last are off, Previous and First
                ' on, New and Duplicate on, and Delete on.
                If SelTask < NGApp.Tasks Then
                    NextTask.Enabled = True
                    LastTask.Enabled = True
                Else
                    NextTask.Enabled = False
                    LastTask.Enabled = False
                End If
                If SelTask > 1 Then
                    PreviousTask.Enabled = True
                    FirstTask.Enabled = True
                Else
                    PreviousTask.Enabled = False
                    FirstTask.Enabled = False
                End If
                If NGApp.Tasks < NGApp.MaxTask Then
                    btnNewTask.Enabled = True
                    btnDuplicateTask.Enabled = True
                Else
                    btnNewTask.Enabled = False
                    btnDuplicateTask.Enabled = False
                End If
                If NGApp.Tasks > 1 Then
                    btnDeleteTask.Enabled = True
                Else
                    btnDeleteTask.Enabled = False
                End If
            Else
                FirstTask.Enabled = False
                PreviousTask.Enabled = False
                NextTask.Enabled = False
                LastTask.Enabled = False
                btnNewTask.Enabled = False
                btnDuplicateTask.Enabled = False
                btnDeleteTask.Enabled = False
            End If
            ' These stay usable in every mode; LoadMode turns ApplyTaskModif off again outside
            ' edit mode.
            TaskOfTasks.Enabled = True
            ApplyTaskModif.Enabled = True
            CloseTask.Enabled = True
            TaskOfTasks.Text = "Task " & SelTask & " of " & NGApp.Tasks
            ' EditTask and EditLast are what the handlers change and what saveTaskIfChanged
            ' compares against Task(SelTask) and Last(SelTask).
            EditTask = Task(SelTask)
            EditLast = Last(SelTask)
            ' Set before any value is put into a control, so handlers such as
            ' cmbIntervalUnit_SelectedIndexChanged and Synchro_Changed skip their NextReportTime
            ' while the form is being filled.
            LoadingTask = True
            '
            '* Load Task parameters ...
            txbTaskName.Text = EditTask.Name
            '
            '* Load Task/Backup parameters ...
            txbLocalDir.Enabled = False
            ' Dependent controls are reset to off and the check boxes unchecked. Checking a box
            ' later raises its CheckedChanged handler, which enables what it governs.
            cmdLocalDirBrowse.Enabled = False
            ckbExtendBackup.Enabled = False
            ckbMakeBackup.Checked = False
            ckbOutFileCSVName.Checked = False
            ckbOutFileUseTemplate.Checked = False
            txbOutFileTemplate.Enabled = False
            btnBrowseTemplate.Enabled = False
            btnEditTemplate.Enabled = False
            ' Both orientation buttons are cleared, so the one chosen below is checked afresh.
            rbtHorizontal.Checked = False
            rbtVertical.Checked = False
            lblFTPStatus.Text = ""

            '
            '* Load Task/FBox parameters ...
            If EditTask.FBoxType = 0 Then
                ' FBoxType 0 is HD Log and any other value Log to File. Checking a radio button
                ' raises rbtFBox_CheckedChanged even while loading, since that handler has no
                ' LoadingTask guard.
                rbtHDLog.Checked = True
            Else
                rbtLogToFile.Checked = True
            End If
            ' Stored flags are integers: zero unchecks, any other value checks.
            ckbEnabled.Checked = CBool(EditTask.Enabled)
            ckbSynchro.Checked = CBool(EditTask.ReadSynchro)
            '
            '* Load Task/FTP Server Parameters ...
            txbFTPServer.Text = EditTask.FTPServer
            txbUserName.Text = EditTask.FTPUser
            txbPassword.Text = EditTask.FTPPassword
            txbServerDir.Text = EditTask.FTPDirectory
            ' Only the value 1 turns on passive mode; saveTaskIfChanged writes 1 or 0 back.
            If EditTask.FTPPassivMode = 1 Then
                ckbFTPPassiveMode.Checked = True
            Else
                ckbFTPPassiveMode.Checked = False
            End If
            '
            '* Load Task/HD Log Paramaters ...
            cmbHDLogInterval.SelectedIndex = EditTask.HDLogInterval
            ' txbMaxFiles takes the number as text through implicit conversion.
            ckbFullReport.Checked = CBool(EditTask.HDLogFullReport)
            txbMaxFiles.Text = EditTask.HDLogMaxFiles
            '
            '* Load Task/PCD Datfile Parameters ...
            txbFileName.Text = EditTask.DatFileName
            ' Stored indexes go straight into SelectedIndex, so they must lie within the combo
            ' box's items.
            cmbFileExtended.SelectedIndex = EditTask.DatFileExtended
            ' Clearing first makes the search below start from no selection.
            cmbFileExtension.SelectedIndex = -1
            ' The extension is matched exactly against the listed items. With "dat" not in the
            ' list, it is appended and selected, so the list grows with the extensions of the
            ' tasks shown.
            For i = 0 To cmbFileExtension.Items.Count - 1
                If cmbFileExtension.Items.Item(i).ToString.CompareTo(EditTask.DatFileExtension) = 0 Then
                    cmbFileExtension.SelectedIndex = i
                    Exit For
                End If
            Next i
            If cmbFileExtension.SelectedIndex < 0 Then
                cmbFileExtension.Items.Add(EditTask.DatFileExtension)
                cmbFileExtension.SelectedIndex = cmbFileExtension.Items.Count - 1
            End If
            cmbSeparator.SelectedIndex = EditTask.DatFileSeparator
            ckbMakeBackup.Checked = CBool(EditTask.DatFileBackup)
            txbLocalDir.Text = EditTask.DatFileBackupDir
            ckbRemoveFile.Checked = CBool(EditTask.DatFileRemove)
            ckbExtendBackup.Checked = CBool(EditTask.DatFileExtendBackup)

            ' Setting the unit raises cmbIntervalUnit_SelectedIndexChanged, which refills
            ' cmbInterval for that unit. The interval search below must therefore come after this
            ' step.
            cmbIntervalUnit.SelectedIndex = EditTask.ReportIntervalUnit
            cmbFileExtended.SelectedIndex = EditTask.DatFileExtended

            ' The stored interval is looked up by numeric value: 15 minutes matches item "15",
            ' index 8 of the minute list. With no match, the current selection stays.
            For i = 0 To cmbInterval.Items.Count - 1
                If CInt(Val(cmbInterval.Items.Item(i).ToString)) = EditTask.ReportInterval Then
                    cmbInterval.SelectedIndex = i
                    Exit For
                End If
            Next i
            ' A task without an output file name is forced to use the CSV name instead.
            If EditTask.OutFileName.Length = 0 Then
                EditTask.OutFileCSVName = 1
            End If
            '*
            '*  Load output data file informations ...
            ckbOutFileCSVName.Checked = CBool(EditTask.OutFileCSVName)
            ' The CSV-name box is checked before the name is set; its handler enables the name box
            ' only when the CSV name is not used.
            txbOutFileName.Text = EditTask.OutFileName
            cmbOutFileExtended.SelectedIndex = EditTask.OutFileExtended
            ' With only "xls" listed, a stored type 1 (xlsx) is lowered to 0 in EditTask itself,
            ' so the next save stores xls.
            If EditTask.OutFileType >= cmbOutFileType.Items.Count Then EditTask.OutFileType = cmbOutFileType.Items.Count - 1
            cmbOutFileType.SelectedIndex = EditTask.OutFileType
            txbOutFileSheet.Text = EditTask.OutFileSheet
            txbOutFileCell.Text = EditTask.OutFileStartCell
            ' Orientation 0 is vertical and any other value horizontal.
            If EditTask.OutFileOrientation = 0 Then
                rbtVertical.Checked = True
            Else
                rbtHorizontal.Checked = True
            End If
            txbOutFileDir.Text = EditTask.OutFileDirectory
            ckbOutFileUseTemplate.Checked = CBool(EditTask.OutFileUseTemplate)
            txbOutFileTemplate.Text = EditTask.OutFileTemplate
            ckbOpenReport.Checked = CBool(EditTask.OpenOutFile)
            ckbExportAsPDF.Checked = CBool(EditTask.OutFileExportAsPDF)
            '*  Load synchro and first time reading ...
            cmbSynchroMonth.SelectedIndex = EditTask.SynchroMonth - 1
            cmbSynchroWeek.SelectedIndex = EditTask.SynchroWeek
            txbSynchroDay.Text = EditTask.SynchroDay
            ' SynchroTime is "h:m:s". "08:30" fills the hour and minute boxes only, and the second
            ' box keeps whatever text it had.
            TimeArray = EditTask.SynchroTime.Split(CChar(":"))
            If TimeArray.Length > 0 Then txbSynchroHour.Text = TimeArray(0)
            If TimeArray.Length > 1 Then txbSynchroMinute.Text = TimeArray(1)
            If TimeArray.Length > 2 Then txbSynchroSecond.Text = TimeArray(2)
            '
            '*   Last HDLogFullRead found in .ini file ...
            TimeArray = EditTask.HDLogReadTime.Split(CChar(":"))
            ' The same split as for SynchroTime; missing parts leave the HD time boxes unchanged.
            If TimeArray.Length > 0 Then txbHDHour.Text = TimeArray(0)
            If TimeArray.Length > 1 Then txbHDMinute.Text = TimeArray(1)
            If TimeArray.Length > 2 Then txbHDSecond.Text = TimeArray(2)
            '
            '*  Post Task configuration ...
            ckbPostTaskCall.Checked = CBool(EditTask.PostTaskEnabled)
            txbPostTaskExe.Text = EditTask.PostTaskExecutable
            txbPostTaskArg.Text = EditTask.PostTaskArguments

        Catch ex As Exception
            ' Errors are reported with the task number; the form stays open with whatever was
            ' loaded.
            MsgBox("LoadTask " & SelTask & " Function Error : " & ex.Message)
        Finally
            ' Reset in Finally, so a failed load does not leave the handlers permanently disabled.
            LoadingTask = False
            ' With loading over, the next reading time is computed once for the whole task rather
            ' than once per control.
            Call NextReportTime()
        End Try
    End Sub

    ''' <summary>
    ''' Each unit has its own list of allowed intervals. Choosing a unit always reselects its first
    ''' interval, which raises cmbInterval_SelectedIndexChanged.
    ''' </summary>
    Private Sub cmbIntervalUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbIntervalUnit.SelectedIndexChanged
        Select Case cmbIntervalUnit.SelectedIndex
            Case 0 ' Minute
                cmbInterval.Items.Clear()
                cmbInterval.Items.Add("1")
                cmbInterval.Items.Add("2")
                cmbInterval.Items.Add("3")
                cmbInterval.Items.Add("4")
                cmbInterval.Items.Add("5")
                cmbInterval.Items.Add("6")
                cmbInterval.Items.Add("10")
                cmbInterval.Items.Add("12")
                cmbInterval.Items.Add("15")
                cmbInterval.Items.Add("20")
                cmbInterval.Items.Add("30")
                ' Selecting index 0 after Clear changes the selection from none to 0, so the
                ' interval handler always runs.
                cmbInterval.SelectedIndex = 0
            Case 1 ' Hour
                cmbInterval.Items.Clear()
                cmbInterval.Items.Add("1")
                cmbInterval.Items.Add("2")
                cmbInterval.Items.Add("3")
                cmbInterval.Items.Add("4")
                cmbInterval.Items.Add("6")
                cmbInterval.Items.Add("8")
                cmbInterval.Items.Add("12")
                cmbInterval.SelectedIndex = 0
            Case 2 ' Day
                cmbInterval.Items.Clear()
                cmbInterval.Items.Add("1")
                cmbInterval.SelectedIndex = 0
            Case 3 ' Week
                cmbInterval.Items.Clear()
                cmbInterval.Items.Add("1")
                cmbInterval.SelectedIndex = 0
            Case 4 ' Month
                cmbInterval.Items.Clear()
                cmbInterval.Items.Add("1")
                cmbInterval.Items.Add("2")
                cmbInterval.Items.Add("3")
                cmbInterval.Items.Add("4")
                cmbInterval.Items.Add("6")
                cmbInterval.Items.Add("12")
                cmbInterval.SelectedIndex = 0
        End Select
        ' Besides the interval handler's own call, the times are computed again here with the new
        ' unit.
        If LoadingTask Then Exit Sub ' Only if LoadTask

        Call NextReportTime()
    End Sub

    ''' <summary>
    ''' Shows only the synchro fields that can matter for the chosen unit and interval; index 0 of
    ''' each list is an interval of 1.
    ''' </summary>
    Private Sub cmbInterval_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbInterval.SelectedIndexChanged
        Select Case cmbIntervalUnit.SelectedIndex
            Case 0
                cmbSynchroMonth.Visible = False
                cmbSynchroWeek.Visible = False
                lblSynchroDay.Visible = False
                txbSynchroDay.Visible = False
                txbSynchroHour.Enabled = False
                txbSynchroSecond.Enabled = True
                ' For an interval of 1 minute only the second is left to set; longer minute
                ' intervals also use the minute.
                If cmbInterval.SelectedIndex < 1 Then
                    txbSynchroMinute.Enabled = False
                Else
                    txbSynchroMinute.Enabled = True
                End If
            Case 1
                cmbSynchroMonth.Visible = False
                cmbSynchroWeek.Visible = False
                lblSynchroDay.Visible = False
                txbSynchroDay.Visible = False
                txbSynchroMinute.Enabled = True
                txbSynchroSecond.Enabled = True
                ' For hourly intervals the hour box is used only when the interval is longer than
                ' 1 hour.
                If cmbInterval.SelectedIndex < 1 Then
                    txbSynchroHour.Enabled = False
                Else
                    txbSynchroHour.Enabled = True
                End If
            Case 2
                cmbSynchroMonth.Visible = False
                cmbSynchroWeek.Visible = False
                txbSynchroHour.Enabled = True
                txbSynchroMinute.Enabled = True
                txbSynchroSecond.Enabled = True
                ' The day box shows only when an item past the first is selected; the day list has
                ' a single item.
                If cmbInterval.SelectedIndex < 1 Then
                    lblSynchroDay.Visible = False
                    txbSynchroDay.Visible = False
                Else
                    lblSynchroDay.Visible = True
                    txbSynchroDay.Visible = True
                End If
            Case 3
                cmbSynchroMonth.Visible = False
                lblSynchroDay.Visible = False
                txbSynchroDay.Visible = False
                txbSynchroHour.Enabled = True
                txbSynchroMinute.Enabled = True
                txbSynchroSecond.Enabled = True
                ' Weekly readings are set by the weekday chosen in cmbSynchroWeek.
                cmbSynchroWeek.Visible = True
            Case 4
                cmbSynchroWeek.Visible = False
                lblSynchroDay.Visible = True
                txbSynchroDay.Visible = True
                txbSynchroHour.Enabled = True
                txbSynchroMinute.Enabled = True
                txbSynchroSecond.Enabled = True
                ' Monthly readings use a day of the month, and a month only for intervals longer
                ' than one month.
                If cmbInterval.SelectedIndex < 1 Then
                    cmbSynchroMonth.Visible = False
                Else
                    cmbSynchroMonth.Visible = True
                End If
        End Select
        ' The changed interval reaches EditTask and the displayed time through NextReportTime.
        If LoadingTask Then Exit Sub ' Only if LoadTask
        '
        '* Compute the next reading times
        Call NextReportTime()
    End Sub

    ''' <summary>
    ''' Copies the schedule controls into EditTask, refreshes the description and shows the next
    ''' reading time. FuturAsyncTime, the point that btnNextRead steps from, is reset to that time.
    ''' </summary>
    Private Sub NextReportTime()
        ' This guard also covers callers without their own LoadingTask check, such as
        ' rbtFBox_CheckedChanged during LoadTask.
        If LoadingTask Then Exit Sub
        ' Single-shot runs compute and show no schedule.
        If NGApp.SingleShot <> 0 Then Exit Sub
        If cmbIntervalUnit.SelectedIndex < 0 Then Exit Sub
        If cmbInterval.SelectedIndex < 0 Then Exit Sub

        ' Without a unit and an interval selected there is nothing to schedule, so nothing here
        ' runs until both are chosen.
        EditTask.ReportIntervalUnit = cmbIntervalUnit.SelectedIndex
        EditTask.ReportInterval = CInt(Val(cmbInterval.SelectedItem))
        ' synchronize reading ...
        If txbSynchroHour.Text.Length = 0 Or Val(txbSynchroHour.Text) = 0 Then txbSynchroHour.Text = "00"
        If txbSynchroMinute.Text.Length = 0 Or Val(txbSynchroMinute.Text) = 0 Then txbSynchroMinute.Text = "00"
        If txbSynchroSecond.Text.Length = 0 Or Val(txbSynchroSecond.Text) = 0 Then txbSynchroSecond.Text = "00"
        EditTask.SynchroTime = txbSynchroHour.Text & ":" & txbSynchroMinute.Text & ":" & txbSynchroSecond.Text
        ' The day is at least 1: an empty box or "0" becomes "1".
        If txbSynchroDay.Text.Length = 0 Or Val(txbSynchroDay.Text) < 1 Then txbSynchroDay.Text = "1"
        EditTask.SynchroDay = CInt(Val(txbSynchroDay.Text))
        EditTask.SynchroWeek = cmbSynchroWeek.SelectedIndex
        ' With no month chosen, January is used.
        If cmbSynchroMonth.SelectedIndex < 0 Then cmbSynchroMonth.SelectedIndex = 0
        ' The month is stored from 1 (January), as LoadTask reads it.
        EditTask.SynchroMonth = cmbSynchroMonth.SelectedIndex + 1
        ' The synchro flag and the full-report flag are taken here too, so setReadingMode
        ' describes the current boxes.
        EditTask.ReadSynchro = Convert.ToInt32(ckbSynchro.Checked)
        EditTask.HDLogFullReport = Convert.ToInt32(ckbFullReport.Checked)
        ' The description shows the values just stored.
        Call setReadingMode()

        ' reading on Power On
        NextSyncTime = setNextReadTime(EditTask, EditLast)
        ' setNextReadTime(EditTask, EditLast) gives NextSyncTime; the displayed time is
        ' EditLast.SyncRead, which both the Prev reset point and the stepping point start from.
        NextAsyncTime = EditLast.SyncRead
        FuturAsyncTime = NextAsyncTime

        If NextAsyncTime.Date = "#00:00:00#" Then
            txbNextSyncReading.Text = ""
        Else
            ' Times on today's date show only the clock time; others show the full date.
            If NextAsyncTime.Date = Now.Date Then
                txbNextSyncReading.Text = "Today at : " & Format(NextAsyncTime, "HH:mm:ss")
            Else
                txbNextSyncReading.Text = Format(NextAsyncTime, "dd.MM.yyyy - HH:mm:ss")
            End If
        End If
        '
        '*   Last HDLogFullRead last save found in .ini file ...
        ' The group shows for HD Log tasks; its Visible is still False while the window loads.
        If EditTask.FBoxType = 0 Then
            ' Only HD Log tasks show the time of the next full HD log read.
            txbHDLogNext.Text = Format(EditLast.HDLogFullRead, "dd.MM.yyyy - HH:mm:ss")
        End If
        '
        '*   Enabling button
        btnNextRead.Enabled = True
        ' Prev only goes back to NextAsyncTime, so it stays off until Next has moved away from it.
        btnPrevRead.Enabled = False
    End Sub

    ''' <summary>
    ''' Advances the previewed reading time, FuturAsyncTime, by one period. HD Log tasks with full
    ''' reports step by the HD log interval, and every other task by the reading interval and unit.
    ''' </summary>
    Private Sub btnNextRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextRead.Click
        Dim imonth As Integer
        Dim addMonth As Boolean = False
        '
        '*   Computes next reading time ...
        If EditTask.FBoxType = 0 AndAlso ckbFullReport.Checked Then
            ' Remote FBox HD Log configuration ...
            If cmbHDLogInterval.SelectedIndex = 0 Then
                ' HD log interval items 0 and 1 step a day and a week; any other item steps to the
                ' first day of the next month.
                FuturAsyncTime = FuturAsyncTime.AddDays(1)
            ElseIf cmbHDLogInterval.SelectedIndex = 1 Then
                FuturAsyncTime = FuturAsyncTime.AddDays(7)
            Else ' logging by Month ...
                ' Adding 28 days and then walking to day 1 always lands on the next month's first
                ' day. 15 January gives 12 February, then 1 March; 1 February in a non-leap year
                ' gives 1 March directly.
                FuturAsyncTime = FuturAsyncTime.AddDays(28)
                While FuturAsyncTime.Day > 1
                    FuturAsyncTime = FuturAsyncTime.AddDays(1)
                End While
            End If
        Else
            ' PCD File data acquisition reading configuration ...
            m_ReadInt = EditTask.ReportInterval
            ' EditTask.ReportInterval was set from the interval box by NextReportTime, so the step
            ' matches the selection.
            If cmbIntervalUnit.SelectedIndex = 0 Then
                FuturAsyncTime = FuturAsyncTime.AddMinutes(m_ReadInt)
            ElseIf cmbIntervalUnit.SelectedIndex = 1 Then
                FuturAsyncTime = FuturAsyncTime.AddHours(m_ReadInt)
            ElseIf cmbIntervalUnit.SelectedIndex = 2 Then
                FuturAsyncTime = FuturAsyncTime.AddDays(m_ReadInt)
            ElseIf cmbIntervalUnit.SelectedIndex = 3 Then
                FuturAsyncTime = FuturAsyncTime.AddDays(m_ReadInt * 7)
            ElseIf cmbIntervalUnit.SelectedIndex = 4 Then ' Mmonth...
                ' save in addmonth the last day of the month condition.
                If FuturAsyncTime.Day = Globalization.CultureInfo.CurrentCulture.Calendar.GetDaysInMonth(FuturAsyncTime.Year, FuturAsyncTime.Month) Then
                    ' A reading on the last day of a month stays on month ends.
                    addMonth = True
                End If
                ' AddMonths keeps the day where it can and clamps it otherwise: 15 January plus
                ' one month is 15 February, and 31 January is 28 February in a non-leap year.
                FuturAsyncTime = FuturAsyncTime.AddMonths(m_ReadInt)
                ' set the next read time to the last day of the month.
                If addMonth Then
                    imonth = Globalization.CultureInfo.CurrentCulture.Calendar.GetDaysInMonth(FuturAsyncTime.Year, FuturAsyncTime.Month)
                    ' Moves a month-end reading to the new month's end: 30 April plus one month
                    ' gives 30 May, which becomes 31 May.
                    If FuturAsyncTime.Day < imonth Then
                        FuturAsyncTime = FuturAsyncTime.AddDays(imonth - FuturAsyncTime.Day)
                    End If
                End If
            End If
        End If
        '
        '*   Display next reading time ...
        If FuturAsyncTime.Date = Now.Date Then
            ' Shown in the same form as NextReportTime uses.
            txbNextSyncReading.Text = "Today at : " & Format(FuturAsyncTime, "HH:mm:ss")
        Else
            txbNextSyncReading.Text = Format(FuturAsyncTime, "dd.MM.yyyy - HH:mm:ss")
        End If
        ' Any step away from the first time makes Prev usable.
        btnPrevRead.Enabled = True
    End Sub

    Private Sub btnPrevRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevRead.Click
        ' Returns to the first computed time, not one step back: after three Next clicks, one Prev
        ' shows NextAsyncTime again.
        FuturAsyncTime = NextAsyncTime
        If FuturAsyncTime.Date = Now.Date Then
            txbNextSyncReading.Text = "Today at : " & Format(FuturAsyncTime, "HH:mm:ss")
        Else
            txbNextSyncReading.Text = Format(FuturAsyncTime, "dd.MM.yyyy - HH:mm:ss")
        End If
    End Sub

    Private Sub ckbFullReport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbFullReport.CheckedChanged
        ' During LoadTask the flag and the label are set by setReadingMode and setCSVFileType
        ' instead.
        If LoadingTask Then Exit Sub ' Only if LoadTask
        EditTask.HDLogFullReport = Convert.ToInt32(ckbFullReport.Checked)
        '*
        '* Set the application, task and report variables according to the reading configuration ...
        Call setReadingMode()
        ' The warning that more than full reports are read shows only outside single-shot runs,
        ' and only when the box is unchecked.
        If NGApp.SingleShot <> 0 Then
            lblNotOnlyFullReport.Visible = False
        Else
            lblNotOnlyFullReport.Visible = Not ckbFullReport.Checked
        End If
    End Sub

    ''' <summary>
    ''' The backup directory controls are usable only while a backup is made.
    ''' </summary>
    Private Sub ckbMakeBackup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbMakeBackup.CheckedChanged
        If ckbMakeBackup.Checked Then
            txbLocalDir.Enabled = True
            cmdLocalDirBrowse.Enabled = True
            ckbExtendBackup.Enabled = True
        Else
            txbLocalDir.Enabled = False
            cmdLocalDirBrowse.Enabled = False
            ckbExtendBackup.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick the backup directory; the dialog starts at the box's own path, or at
    ''' NGApp.Directory when the box is empty.
    ''' </summary>
    Private Sub cmdLocalDirBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLocalDirBrowse.Click
        Dim fbBrowse As New FolderBrowserDialog
        If txbLocalDir.Text.Length > 0 Then
            fbBrowse.SelectedPath = txbLocalDir.Text
        Else
            fbBrowse.SelectedPath = NGApp.Directory
        End If
        fbBrowse.Description = "Select a Backup Directory :"
        ' The dialog's result is not checked; the box takes SelectedPath whichever button closes
        ' it.
        fbBrowse.ShowDialog()
        txbLocalDir.Text = fbBrowse.SelectedPath
        fbBrowse.Dispose()
    End Sub

    ''' <summary>
    ''' Shows the controls that apply to the task's FBox type: HD Log has the full-report box, max
    ''' files and HD log interval, while Log to File has file removal, backup extension and the
    ''' extended-name combo box.
    ''' </summary>
    Private Sub setCSVFileType()
        ' The same warning rule as in ckbFullReport_CheckedChanged, applied when the controls are
        ' set for HD Log.
        If EditTask.FBoxType = 0 Then
            ckbFullReport.Visible = True
            If NGApp.SingleShot <> 0 Then
                lblNotOnlyFullReport.Visible = False
            Else
                lblNotOnlyFullReport.Visible = Not ckbFullReport.Checked
            End If
            ckbRemoveFile.Visible = False
            ckbExtendBackup.Visible = False
            lblMaxFiles.Visible = True
            txbMaxFiles.Visible = True
            lblExtend.Text = "Created File :"
            cmbHDLogInterval.Visible = True
            cmbFileExtended.Visible = False
            lblOutFileName.Visible = False
            ckbOutFileCSVName.Visible = True
            lblFileSheet.Text = "Output File Sheet :"
        Else
            ckbFullReport.Visible = False
            lblNotOnlyFullReport.Visible = False
            ckbRemoveFile.Visible = True
            ckbExtendBackup.Visible = True
            lblMaxFiles.Visible = False
            txbMaxFiles.Visible = False
            lblExtend.Text = "Extended Name :"
            cmbHDLogInterval.Visible = False
            cmbFileExtended.Visible = True
            lblOutFileName.Visible = False
            ckbOutFileCSVName.Visible = True
            lblFileSheet.Text = "Output File Sheet :"
        End If
        ' The open-report option is shown only when SingleShot is 1.
        If NGApp.SingleShot = 1 Then
            ckbOpenReport.Visible = True
        Else
            ckbOpenReport.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The file name box is usable only when the CSV name is not used.
    ''' </summary>
    Private Sub ckbOutFileCSVName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbOutFileCSVName.CheckedChanged
        txbOutFileName.Enabled = Not ckbOutFileCSVName.Checked
    End Sub

    Private Sub ckbOutFileUseTemplate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbOutFileUseTemplate.CheckedChanged
        txbOutFileTemplate.Enabled = ckbOutFileUseTemplate.Checked
        btnBrowseTemplate.Enabled = ckbOutFileUseTemplate.Checked
        btnEditTemplate.Enabled = ckbOutFileUseTemplate.Checked
        ' A template sets the output format, so the file type combo box is disabled while one is
        ' used.
        cmbOutFileType.Enabled = Not ckbOutFileUseTemplate.Checked

    End Sub

    ''' <summary>
    ''' Picks the output directory in the same way as the backup one, with the same unchecked dialog
    ''' result.
    ''' </summary>
    Private Sub btnBrowseOutDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseOutDir.Click
        Dim fbBrowse As New FolderBrowserDialog
        If txbOutFileDir.Text.Length > 0 Then
            fbBrowse.SelectedPath = txbOutFileDir.Text
        Else
            fbBrowse.SelectedPath = NGApp.Directory
        End If
        fbBrowse.Description = "Select a Output Directory :"
        fbBrowse.ShowDialog()
        txbOutFileDir.Text = fbBrowse.SelectedPath
        fbBrowse.Dispose()
    End Sub

    ''' <summary>
    ''' In edit mode, reads every control into EditTask, the reverse of LoadTask, and stores and writes
    ''' the task where it or its Last values changed. View and run modes save nothing.
    ''' </summary>
    Private Sub saveTaskIfChanged()
        If NGApp.Mode <> 1 Then Exit Sub
        '
        '* Task and FBox parameters ...
        If rbtHDLog.Checked Then EditTask.FBoxType = 0 Else EditTask.FBoxType = 1
        ' Each check box is stored as 1 or 0.
        EditTask.Enabled = Convert.ToInt32(ckbEnabled.Checked)
        EditTask.Name = txbTaskName.Text
        '
        '* FTP Server Parameters ...
        EditTask.FTPServer = txbFTPServer.Text
        EditTask.FTPUser = txbUserName.Text
        EditTask.FTPPassword = txbPassword.Text
        EditTask.FTPDirectory = txbServerDir.Text
        EditTask.FTPPassivMode = Convert.ToInt32(ckbFTPPassiveMode.Checked)
        '
        '* HD Log Paramaters ...
        EditTask.HDLogInterval = cmbHDLogInterval.SelectedIndex
        EditTask.HDLogFullReport = Convert.ToInt32(ckbFullReport.Checked)
        ' Val reads leading digits, so "12 files" stores 12 and empty text stores 0.
        EditTask.HDLogMaxFiles = CInt(Val(txbMaxFiles.Text))
        ' The HD read time is stored from its three boxes as typed, without the padding
        ' NextReportTime gives the synchro time.
        EditTask.HDLogReadTime = txbHDHour.Text & ":" & txbHDMinute.Text & ":" & txbHDSecond.Text
        '
        '* PCD Datfile Parameters ...
        EditTask.DatFileName = txbFileName.Text
        EditTask.DatFileExtended = cmbFileExtended.SelectedIndex
        ' The extension is taken from the combo box text, so a typed extension is stored even if
        ' it is not in the list.
        EditTask.DatFileExtension = cmbFileExtension.Text
        EditTask.DatFileSeparator = cmbSeparator.SelectedIndex
        EditTask.DatFileBackup = Convert.ToInt32(ckbMakeBackup.Checked)
        EditTask.DatFileBackupDir = txbLocalDir.Text
        EditTask.DatFileRemove = Convert.ToInt32(ckbRemoveFile.Checked)
        EditTask.DatFileExtendBackup = Convert.ToInt32(ckbExtendBackup.Checked)
        '
        '* Reading interval and synchro ...
        EditTask.ReportIntervalUnit = cmbIntervalUnit.SelectedIndex
        ' The interval is read from the text as a number, so "15" stores 15.
        EditTask.ReportInterval = CInt(Val(cmbInterval.Text))
        EditTask.ReadSynchro = Convert.ToInt32(ckbSynchro.Checked)
        EditTask.SynchroTime = txbSynchroHour.Text & ":" & txbSynchroMinute.Text & ":" & txbSynchroSecond.Text
        EditTask.SynchroDay = CInt(Val(txbSynchroDay.Text))
        EditTask.SynchroWeek = cmbSynchroWeek.SelectedIndex
        ' Stored from 1, the reverse of LoadTask's minus 1; with no month selected this gives 0.
        EditTask.SynchroMonth = cmbSynchroMonth.SelectedIndex + 1
        '
        '* Output file ...
        EditTask.OutFileCSVName = Convert.ToInt32(ckbOutFileCSVName.Checked)
        EditTask.OutFileName = txbOutFileName.Text
        EditTask.OutFileExtended = cmbOutFileExtended.SelectedIndex
        EditTask.OutFileType = cmbOutFileType.SelectedIndex
        EditTask.OutFileSheet = txbOutFileSheet.Text
        EditTask.OutFileStartCell = txbOutFileCell.Text
        If rbtVertical.Checked Then EditTask.OutFileOrientation = 0 Else EditTask.OutFileOrientation = 1
        EditTask.OutFileDirectory = txbOutFileDir.Text
        EditTask.OutFileUseTemplate = Convert.ToInt32(ckbOutFileUseTemplate.Checked)
        EditTask.OutFileTemplate = txbOutFileTemplate.Text
        EditTask.OpenOutFile = Convert.ToInt32(ckbOpenReport.Checked)
        EditTask.OutFileExportAsPDF = Convert.ToInt32(ckbExportAsPDF.Checked)
        '
        '* Post Task configuration ...
        EditTask.PostTaskEnabled = Convert.ToInt32(ckbPostTaskCall.Checked)
        EditTask.PostTaskExecutable = txbPostTaskExe.Text
        EditTask.PostTaskArguments = txbPostTaskArg.Text

        ' Nothing is written unless the task or its Last entry differs from what is stored, so
        ' navigating without changes leaves the file alone.
        If Not EditTask.Equals(Task(SelTask)) OrElse Not EditLast.Equals(Last(SelTask)) Then
            ' Both arrays are updated before the write, so the file and the arrays agree.
            Task(SelTask) = EditTask
            Last(SelTask) = EditLast
            Call WriteTaskToFile(SelTask, 0)
            Call newLogEvent("Task " & SelTask & " modified by the User.")
        End If
    End Sub

    ''' <summary>
    ''' Set the application, task and report variables according to the reading configuration: the
    ''' reading mode (0 HD Log full report only, 1 HD Log, 2 Log to File), the controls of the FBox
    ''' type and the description of what is read, and when.
    ''' </summary>
    Private Sub setReadingMode()
        Dim sWhen As String

        ' The reading mode is chosen from the task: a Log to File task is mode 2 whatever its
        ' full-report flag, while an HD Log task is mode 0 with full reports and 1 without.
        If EditTask.FBoxType <> 0 Then
            m_ReadMode = 2
        ElseIf EditTask.HDLogFullReport <> 0 Then
            m_ReadMode = 0
        Else
            m_ReadMode = 1
        End If
        ' The controls for the FBox type are set before the description is built, and the HD log
        ' group shows only for HD Log tasks.
        Call setCSVFileType()
        gpbHDLog.Visible = (EditTask.FBoxType = 0)

        ' A checked box describes readings counted from the last one; an unchecked one names
        ' EditTask.SynchroTime.
        If ckbSynchro.Checked Then
            sWhen = "every " & cmbInterval.Text & " " & cmbIntervalUnit.Text & " from the last reading"
        Else
            sWhen = "every " & cmbInterval.Text & " " & cmbIntervalUnit.Text & ", synchronized at " & EditTask.SynchroTime
        End If
        ' Mode 0 describes only the full reports, mode 1 both readings, and mode 2 the data file
        ' pattern, for example LOG*.csv.
        Select Case m_ReadMode
            Case 0
                lblAppTypeText.Text = "HD Log : the PCD's HD log is read as full reports"
                lblReadingMode.Text = "A full report is read " & cmbHDLogInterval.Text & " at " & EditTask.HDLogReadTime & "."
            Case 1
                lblAppTypeText.Text = "HD Log : the PCD's HD log is read"
                lblReadingMode.Text = "The HD log is read " & sWhen & ", and a full report " & cmbHDLogInterval.Text & " at " & EditTask.HDLogReadTime & "."
            Case Else
                lblAppTypeText.Text = "Log to File : the PCD's data files are read"
                lblReadingMode.Text = "The files " & EditTask.DatFileName & "*." & EditTask.DatFileExtension & " are read " & sWhen & "."
        End Select
    End Sub

    ''' <summary>
    ''' Saves and then reloads, so the controls show the values as stored, including any clamping
    ''' LoadTask applies.
    ''' </summary>
    Private Sub ApplyTaskModif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyTaskModif.Click
        Call saveTaskIfChanged()
        Call LoadTask()
        Call LoadMode()
    End Sub

    ''' <summary>
    ''' Closing always passes through saveTaskIfChanged, which saves only in edit mode.
    ''' </summary>
    Private Sub CloseTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseTask.Click
        Call saveTaskIfChanged()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Switching FBox type unchecks one button and checks the other, so this runs twice per switch,
    ''' and both runs set the same type.
    ''' </summary>
    Private Sub rbtFBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtHDLog.CheckedChanged, rbtLogToFile.CheckedChanged
        ' The type goes into EditTask at once, because setReadingMode and NextReportTime read it
        ' from there.
        If rbtHDLog.Checked Then EditTask.FBoxType = 0 Else EditTask.FBoxType = 1
        Call setReadingMode()
        Call NextReportTime()
    End Sub

    ''' <summary>
    ''' Handles every schedule control without its own handler, and does nothing while LoadTask
    ''' fills the form.
    ''' </summary>
    Private Sub Synchro_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbSynchro.CheckedChanged, cmbHDLogInterval.SelectedIndexChanged, cmbSynchroMonth.SelectedIndexChanged, cmbSynchroWeek.SelectedIndexChanged
        ' The HD log interval is stored before NextReportTime, which itself reads the other boxes.
        If LoadingTask Then Exit Sub ' Only if LoadTask
        EditTask.HDLogInterval = cmbHDLogInterval.SelectedIndex
        Call NextReportTime()
    End Sub

    ' The form's OpenFileDialog picks a file into the box, starting at the box's current file.
    Private Sub browseFile(ByVal txbFile As TextBox, ByVal sFilter As String)
        ' The filter and the current file name are set each time, since the one dialog serves
        ' every browse button.
        OpenFileDialog.Filter = sFilter
        ' The dialog starts at the box's own file, with only its name as the proposed file.
        OpenFileDialog.FileName = IO.Path.GetFileName(txbFile.Text)
        ' A relative path is resolved against the current directory; with an empty box, the
        ' initial directory is left as it was.
        If txbFile.Text.Length > 0 Then OpenFileDialog.InitialDirectory = IO.Path.GetDirectoryName(IO.Path.GetFullPath(txbFile.Text))
        ' Cancel leaves the box unchanged.
        If OpenFileDialog.ShowDialog() = DialogResult.OK Then txbFile.Text = OpenFileDialog.FileName
    End Sub

    ''' <summary>
    ''' Lets the user choose an Excel template of either format.
    ''' </summary>
    Private Sub btnBrowseTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseTemplate.Click
        Call browseFile(txbOutFileTemplate, "Excel Files (*.xls;*.xlsx)|*.xls;*.xlsx|All Files (*.*)|*.*")
    End Sub

    Private Sub btnBrowseCallExecutable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseCallExecutable.Click
        Call browseFile(txbPostTaskExe, "All Files (*.*)|*.*")
    End Sub

    ''' <summary>
    ''' Hands the template path to StartForm.viewLastReport.
    ''' </summary>
    Private Sub btnEditTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditTemplate.Click
        Call StartForm.viewLastReport(txbOutFileTemplate.Text)
    End Sub

    ''' <summary>A request for a file (or, with "", the directory) of the FTP server in the m_FTP fields.</summary>
    Private Function ftpRequest(ByVal sFile As String, ByVal sMethod As String) As Net.FtpWebRequest
        Dim sDir As String = m_FTPDirectory.Trim("/"c)
        ' An empty directory adds nothing, so requests go to the server root.
        If sDir.Length > 0 Then sDir &= "/"
        ' The server, directory and credentials come from the fields setFTPFields fills, so it
        ' must run before any request.
        Dim Request As Net.FtpWebRequest = CType(Net.WebRequest.Create("ftp://" & m_FTPServer & "/" & sDir & sFile), Net.FtpWebRequest)
        Request.Method = sMethod
        Request.Credentials = New Net.NetworkCredential(m_FTPUser, m_FTPPassword)
        ' The passive setting is read from the check box itself, not from the fields.
        Request.UsePassive = ckbFTPPassiveMode.Checked
        Return Request
    End Function

    ''' <summary>The files of the FTP directory with the extension m_FTPExtension ("*" all).</summary>
    Private Function ftpFileList() As List(Of String)
        ' Lists the directory by name only; any error from the server request passes to the
        ' caller.
        Dim Files As New List(Of String)
        Using Response As Net.WebResponse = ftpRequest("", Net.WebRequestMethods.Ftp.ListDirectory).GetResponse(),
              Reader As New IO.StreamReader(Response.GetResponseStream())
            ' The listing gives one name per line.
            While Not Reader.EndOfStream
                ' Any path the server puts in front of a name is dropped, leaving the file name.
                Dim sFile As String = IO.Path.GetFileName(Reader.ReadLine())
                ' The extension is compared without regard to case, so "CSV" keeps "a.csv"; "*"
                ' keeps every file.
                If m_FTPExtension = "*" OrElse String.Equals(IO.Path.GetExtension(sFile), "." & m_FTPExtension, StringComparison.OrdinalIgnoreCase) Then Files.Add(sFile)
            End While
        End Using
        ' An empty list means the directory holds no matching file.
        Return Files
    End Function

    ''' <summary>
    ''' Snapshots the FTP boxes and the extension into the fields that ftpRequest and ftpFileList
    ''' read, and clears the last error.
    ''' </summary>
    Private Sub setFTPFields()
        m_FTPServer = txbFTPServer.Text
        m_FTPUser = txbUserName.Text
        m_FTPPassword = txbPassword.Text
        m_FTPDirectory = txbServerDir.Text
        m_FTPExtension = cmbFileExtension.Text
        m_FTPError = ""
    End Sub

    ''' <summary>
    ''' Lists the matching files of the server directory to check the FTP settings.
    ''' </summary>
    Private Sub cmdFTPScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFTPScan.Click
        Call setFTPFields()
        ' Switches to the status tab so the result is visible.
        tbcCSVRead.SelectedTab = tabFTPStatus
        Try
            ' Results are appended to earlier ones; btnClearFTPTest empties the list.
            For Each sFile As String In ftpFileList()
                lsbFTPStatus.Items.Add(sFile)
            Next
            ' Success means the listing was read, even when it held no file.
            lblFTPStatus.Text = "FTP Test OK : " & m_FTPServer & " " & m_FTPDirectory
        Catch ex As Exception
            ' The error text is kept in m_FTPError as well as shown.
            m_FTPError = ex.Message
            lblFTPStatus.Text = "FTP Test Failed : " & m_FTPError
        End Try
    End Sub

    ''' <summary>
    ''' Restores the FTP user name and password from slot 0, which holds the defaults.
    ''' </summary>
    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        txbUserName.Text = Task(0).FTPUser
        txbPassword.Text = Task(0).FTPPassword
    End Sub

    ''' <summary>
    ''' Empties the FTP results list and status label.
    ''' </summary>
    Private Sub btnClearFTPTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearFTPTest.Click
        lsbFTPStatus.Items.Clear()
        lblFTPStatus.Text = ""
    End Sub

    ''' <summary>
    ''' Saves the task, then runs it once: each PCD file of the FTP directory named DatFileName... with
    ''' the extension DatFileExtension is downloaded into the download directory (and removed from
    ''' the server where a Log to File task says so) and written into its report.
    ''' </summary>
    Private Sub btnTestTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestTask.Click
        Dim TK As ReportFunctions.NG_Task
        Dim sLocalFile As String
        Dim nFiles As Integer = 0

        ' Saving first makes the test run with the values in the controls.
        Call saveTaskIfChanged()
        ' The test works on TK; of its values, only WriteOutIndex is copied back to EditTask and
        ' Task(SelTask).
        TK = EditTask
        Call setFTPFields()
        ' Files are filtered by the task's DatFileExtension, which overrides the combo box value
        ' setFTPFields took.
        m_FTPExtension = TK.DatFileExtension
        tbcCSVRead.SelectedTab = tabFTPStatus
        lsbFTPStatus.Items.Add("Test Task " & SelTask & " : " & TK.Name)
        Try
            ' Without a download directory, files are saved in the current directory.
            If NGApp.DwnldDir.Length > 0 Then IO.Directory.CreateDirectory(NGApp.DwnldDir)
            ' The list comes from one directory listing taken before any file is downloaded or
            ' removed.
            For Each sFile As String In ftpFileList()
                ' The name prefix check is case-sensitive: "LOG" matches "LOG_001.csv" but not
                ' "log_001.csv".
                If Not sFile.StartsWith(TK.DatFileName) Then Continue For
                nFiles += 1
                ' A local file of the same name is overwritten by IO.File.Create.
                sLocalFile = IO.Path.Combine(NGApp.DwnldDir, sFile)
                Using Response As Net.WebResponse = ftpRequest(sFile, Net.WebRequestMethods.Ftp.DownloadFile).GetResponse(),
                      Output As IO.FileStream = IO.File.Create(sLocalFile)
                    ' The local file is closed before it is removed from the server or read.
                    Response.GetResponseStream().CopyTo(Output)
                End Using
                lsbFTPStatus.Items.Add("Downloaded : " & sFile)
                ' Only Log to File tasks with removal set delete the server copy, and only after
                ' the download has finished.
                If TK.FBoxType = 1 AndAlso TK.DatFileRemove <> 0 Then
                    ftpRequest(sFile, Net.WebRequestMethods.Ftp.DeleteFile).GetResponse().Close()
                    lsbFTPStatus.Items.Add("Removed from the Server : " & sFile)
                End If
                ' Each file's name without extension goes into the task, and the error text is
                ' cleared, so any error shown belongs to this file.
                TK.ReadCSVFileName = IO.Path.GetFileNameWithoutExtension(sFile)
                TK.WriteError = ""
                If readDataFile(sLocalFile, TK) Then lsbFTPStatus.Items.Add("Report : " & TK.WriteOutFileName)
                If TK.WriteError.Length > 0 Then lsbFTPStatus.Items.Add("Write Error : " & TK.WriteError)
            Next
            ' readDataFile has written the next index into the task file.
            EditTask.WriteOutIndex = TK.WriteOutIndex
            Task(SelTask).WriteOutIndex = TK.WriteOutIndex
            ' The post-task program runs once, only when at least one file was found.
            If nFiles = 0 Then
                lsbFTPStatus.Items.Add("No File " & TK.DatFileName & "*." & TK.DatFileExtension & " on the Server")
            ElseIf TK.PostTaskEnabled <> 0 Then
                ' Started without waiting for it to finish.
                Process.Start(TK.PostTaskExecutable, TK.PostTaskArguments)
                lsbFTPStatus.Items.Add("Called : " & TK.PostTaskExecutable & " " & TK.PostTaskArguments)
            End If
        Catch ex As Exception
            ' An error stops the loop; files already downloaded, removed or reported stay that
            ' way.
            lsbFTPStatus.Items.Add("Test Task Error : " & ex.Message)
        End Try
    End Sub
End Class
