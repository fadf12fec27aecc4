Partial Class TaskForm
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TaskForm))
        Me.gpbEditTask = New System.Windows.Forms.GroupBox()
        Me.btnTestTask = New System.Windows.Forms.Button()
        Me.txbTaskName = New System.Windows.Forms.TextBox()
        Me.ckbEnabled = New System.Windows.Forms.CheckBox()
        Me.gpbFBox = New System.Windows.Forms.GroupBox()
        Me.rbtHDLog = New System.Windows.Forms.RadioButton()
        Me.rbtLogToFile = New System.Windows.Forms.RadioButton()
        Me.lblAppTypeText = New System.Windows.Forms.Label()
        Me.tbcCSVRead = New System.Windows.Forms.TabControl()
        Me.tabCSVFile = New System.Windows.Forms.TabPage()
        Me.PCDFilePanel = New System.Windows.Forms.Panel()
        Me.lblNotOnlyFullReport = New System.Windows.Forms.Label()
        Me.cmbFileExtension = New System.Windows.Forms.ComboBox()
        Me.gpbHDLog = New System.Windows.Forms.GroupBox()
        Me.txbHDLogNext = New System.Windows.Forms.TextBox()
        Me.txbHDHour = New System.Windows.Forms.TextBox()
        Me.txbHDSecond = New System.Windows.Forms.TextBox()
        Me.txbHDMinute = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmbHDLogInterval = New System.Windows.Forms.ComboBox()
        Me.txbMaxFiles = New System.Windows.Forms.TextBox()
        Me.ckbFullReport = New System.Windows.Forms.CheckBox()
        Me.txbLocalDir = New System.Windows.Forms.TextBox()
        Me.cmbSeparator = New System.Windows.Forms.ComboBox()
        Me.ckbExtendBackup = New System.Windows.Forms.CheckBox()
        Me.lblExtend = New System.Windows.Forms.Label()
        Me.cmbFileExtended = New System.Windows.Forms.ComboBox()
        Me.lblExtension = New System.Windows.Forms.Label()
        Me.cmdLocalDirBrowse = New System.Windows.Forms.Button()
        Me.ckbRemoveFile = New System.Windows.Forms.CheckBox()
        Me.LblFileName = New System.Windows.Forms.Label()
        Me.txbFileName = New System.Windows.Forms.TextBox()
        Me.ckbMakeBackup = New System.Windows.Forms.CheckBox()
        Me.lblSepeator = New System.Windows.Forms.Label()
        Me.lblMaxFiles = New System.Windows.Forms.Label()
        Me.tabFixedInt = New System.Windows.Forms.TabPage()
        Me.PCDREadingPanel = New System.Windows.Forms.Panel()
        Me.lblUnit = New System.Windows.Forms.Label()
        Me.lblInterval = New System.Windows.Forms.Label()
        Me.ckbSynchro = New System.Windows.Forms.CheckBox()
        Me.gpbReading = New System.Windows.Forms.GroupBox()
        Me.lblReadingMode = New System.Windows.Forms.Label()
        Me.btnNextRead = New System.Windows.Forms.Button()
        Me.btnPrevRead = New System.Windows.Forms.Button()
        Me.txbNextSyncReading = New System.Windows.Forms.TextBox()
        Me.lblNextReading = New System.Windows.Forms.Label()
        Me.cmbInterval = New System.Windows.Forms.ComboBox()
        Me.gpbSynchro = New System.Windows.Forms.GroupBox()
        Me.cmbSynchroMonth = New System.Windows.Forms.ComboBox()
        Me.txbSynchroDay = New System.Windows.Forms.TextBox()
        Me.txbSynchroHour = New System.Windows.Forms.TextBox()
        Me.txbSynchroSecond = New System.Windows.Forms.TextBox()
        Me.txbSynchroMinute = New System.Windows.Forms.TextBox()
        Me.lblSynchroDay = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbSynchroWeek = New System.Windows.Forms.ComboBox()
        Me.cmbIntervalUnit = New System.Windows.Forms.ComboBox()
        Me.lblReadInterval = New System.Windows.Forms.Label()
        Me.tabOutFile = New System.Windows.Forms.TabPage()
        Me.OutputPanel = New System.Windows.Forms.Panel()
        Me.ckbExportAsPDF = New System.Windows.Forms.CheckBox()
        Me.ckbOpenReport = New System.Windows.Forms.CheckBox()
        Me.txbOutFileName = New System.Windows.Forms.TextBox()
        Me.cmbOutFileExtended = New System.Windows.Forms.ComboBox()
        Me.cmbOutFileType = New System.Windows.Forms.ComboBox()
        Me.txbOutFileCell = New System.Windows.Forms.TextBox()
        Me.txbOutFileSheet = New System.Windows.Forms.TextBox()
        Me.txbOutFileDir = New System.Windows.Forms.TextBox()
        Me.txbOutFileTemplate = New System.Windows.Forms.TextBox()
        Me.btnEditTemplate = New System.Windows.Forms.Button()
        Me.rbtVertical = New System.Windows.Forms.RadioButton()
        Me.rbtHorizontal = New System.Windows.Forms.RadioButton()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblFileSheet = New System.Windows.Forms.Label()
        Me.btnBrowseTemplate = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btnBrowseOutDir = New System.Windows.Forms.Button()
        Me.ckbOutFileUseTemplate = New System.Windows.Forms.CheckBox()
        Me.lblOutFileName = New System.Windows.Forms.Label()
        Me.ckbOutFileCSVName = New System.Windows.Forms.CheckBox()
        Me.tabPostCall = New System.Windows.Forms.TabPage()
        Me.btnBrowseCallExecutable = New System.Windows.Forms.Button()
        Me.lblPostTaskArguments = New System.Windows.Forms.Label()
        Me.txbPostTaskArg = New System.Windows.Forms.TextBox()
        Me.txbPostTaskExe = New System.Windows.Forms.TextBox()
        Me.ckbPostTaskCall = New System.Windows.Forms.CheckBox()
        Me.tabFTPStatus = New System.Windows.Forms.TabPage()
        Me.FTPPanel = New System.Windows.Forms.Panel()
        Me.lsbFTPStatus = New System.Windows.Forms.ListBox()
        Me.btnClearFTPTest = New System.Windows.Forms.Button()
        Me.lblFTPStatus = New System.Windows.Forms.Label()
        Me.gpbFTPSever = New System.Windows.Forms.GroupBox()
        Me.FTPServerPanel = New System.Windows.Forms.Panel()
        Me.ckbFTPPassiveMode = New System.Windows.Forms.CheckBox()
        Me.btnDefault = New System.Windows.Forms.Button()
        Me.cmdFTPScan = New System.Windows.Forms.Button()
        Me.txbFTPServer = New System.Windows.Forms.TextBox()
        Me.lblScanIP = New System.Windows.Forms.Label()
        Me.txbServerDir = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txbPassword = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txbUserName = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.fbdBackupDir = New System.Windows.Forms.FolderBrowserDialog()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.TaskNavigator = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.btnNewTask = New System.Windows.Forms.ToolStripButton()
        Me.TaskOfTasks = New System.Windows.Forms.ToolStripLabel()
        Me.btnDeleteTask = New System.Windows.Forms.ToolStripButton()
        Me.FirstTask = New System.Windows.Forms.ToolStripButton()
        Me.PreviousTask = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectedTask = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.NextTask = New System.Windows.Forms.ToolStripButton()
        Me.LastTask = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnDuplicateTask = New System.Windows.Forms.ToolStripButton()
        Me.CloseTask = New System.Windows.Forms.ToolStripButton()
        Me.ApplyTaskModif = New System.Windows.Forms.ToolStripButton()
        Me.PostTaskPanel = New System.Windows.Forms.Panel()
        Me.gpbEditTask.SuspendLayout()
        Me.gpbFBox.SuspendLayout()
        Me.tbcCSVRead.SuspendLayout()
        Me.tabCSVFile.SuspendLayout()
        Me.PCDFilePanel.SuspendLayout()
        Me.gpbHDLog.SuspendLayout()
        Me.tabFixedInt.SuspendLayout()
        Me.PCDREadingPanel.SuspendLayout()
        Me.gpbReading.SuspendLayout()
        Me.gpbSynchro.SuspendLayout()
        Me.tabOutFile.SuspendLayout()
        Me.OutputPanel.SuspendLayout()
        Me.tabPostCall.SuspendLayout()
        Me.tabFTPStatus.SuspendLayout()
        Me.FTPPanel.SuspendLayout()
        Me.gpbFTPSever.SuspendLayout()
        Me.FTPServerPanel.SuspendLayout()
        CType(Me.TaskNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TaskNavigator.SuspendLayout()
        Me.PostTaskPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'gpbEditTask
        '
        Me.gpbEditTask.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpbEditTask.Controls.Add(Me.btnTestTask)
        Me.gpbEditTask.Controls.Add(Me.txbTaskName)
        Me.gpbEditTask.Controls.Add(Me.ckbEnabled)
        Me.gpbEditTask.Controls.Add(Me.gpbFBox)
        Me.gpbEditTask.Controls.Add(Me.lblAppTypeText)
        Me.gpbEditTask.Controls.Add(Me.tbcCSVRead)
        Me.gpbEditTask.Controls.Add(Me.gpbFTPSever)
        Me.gpbEditTask.Location = New System.Drawing.Point(12, 40)
        Me.gpbEditTask.Name = "gpbEditTask"
        Me.gpbEditTask.Size = New System.Drawing.Size(484, 614)
        Me.gpbEditTask.TabIndex = 36
        Me.gpbEditTask.TabStop = False
        Me.gpbEditTask.Text = "Reprorting Task"
        '
        'btnTestTask
        '
        Me.btnTestTask.Location = New System.Drawing.Point(255, 18)
        Me.btnTestTask.Name = "btnTestTask"
        Me.btnTestTask.Size = New System.Drawing.Size(216, 26)
        Me.btnTestTask.TabIndex = 105
        Me.btnTestTask.Text = "Test the Selected Task"
        Me.btnTestTask.UseVisualStyleBackColor = True
        Me.btnTestTask.Visible = False
        '
        'txbTaskName
        '
        Me.txbTaskName.Location = New System.Drawing.Point(17, 52)
        Me.txbTaskName.Name = "txbTaskName"
        Me.txbTaskName.Size = New System.Drawing.Size(454, 20)
        Me.txbTaskName.TabIndex = 104
        '
        'ckbEnabled
        '
        Me.ckbEnabled.AutoSize = True
        Me.ckbEnabled.Location = New System.Drawing.Point(20, 25)
        Me.ckbEnabled.Name = "ckbEnabled"
        Me.ckbEnabled.Size = New System.Drawing.Size(110, 17)
        Me.ckbEnabled.TabIndex = 103
        Me.ckbEnabled.Text = "Activate the Task"
        Me.ckbEnabled.UseVisualStyleBackColor = True
        '
        'gpbFBox
        '
        Me.gpbFBox.Controls.Add(Me.rbtHDLog)
        Me.gpbFBox.Controls.Add(Me.rbtLogToFile)
        Me.gpbFBox.Location = New System.Drawing.Point(12, 81)
        Me.gpbFBox.Name = "gpbFBox"
        Me.gpbFBox.Size = New System.Drawing.Size(233, 52)
        Me.gpbFBox.TabIndex = 102
        Me.gpbFBox.TabStop = False
        Me.gpbFBox.Text = "Type of the used FBox"
        '
        'rbtHDLog
        '
        Me.rbtHDLog.AutoSize = True
        Me.rbtHDLog.Location = New System.Drawing.Point(128, 21)
        Me.rbtHDLog.Name = "rbtHDLog"
        Me.rbtHDLog.Size = New System.Drawing.Size(59, 17)
        Me.rbtHDLog.TabIndex = 106
        Me.rbtHDLog.TabStop = True
        Me.rbtHDLog.Text = "HDLog"
        Me.rbtHDLog.UseVisualStyleBackColor = True
        '
        'rbtLogToFile
        '
        Me.rbtLogToFile.AutoSize = True
        Me.rbtLogToFile.Location = New System.Drawing.Point(8, 21)
        Me.rbtLogToFile.Name = "rbtLogToFile"
        Me.rbtLogToFile.Size = New System.Drawing.Size(74, 17)
        Me.rbtLogToFile.TabIndex = 105
        Me.rbtLogToFile.TabStop = True
        Me.rbtLogToFile.Text = "Log to File"
        Me.rbtLogToFile.UseVisualStyleBackColor = True
        '
        'lblAppTypeText
        '
        Me.lblAppTypeText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAppTypeText.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblAppTypeText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAppTypeText.ForeColor = System.Drawing.Color.Black
        Me.lblAppTypeText.Location = New System.Drawing.Point(255, 89)
        Me.lblAppTypeText.Name = "lblAppTypeText"
        Me.lblAppTypeText.Size = New System.Drawing.Size(216, 43)
        Me.lblAppTypeText.TabIndex = 67
        Me.lblAppTypeText.Text = "lblAppTypeText"
        Me.lblAppTypeText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbcCSVRead
        '
        Me.tbcCSVRead.Controls.Add(Me.tabCSVFile)
        Me.tbcCSVRead.Controls.Add(Me.tabFixedInt)
        Me.tbcCSVRead.Controls.Add(Me.tabOutFile)
        Me.tbcCSVRead.Controls.Add(Me.tabPostCall)
        Me.tbcCSVRead.Controls.Add(Me.tabFTPStatus)
        Me.tbcCSVRead.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.tbcCSVRead.Location = New System.Drawing.Point(16, 313)
        Me.tbcCSVRead.Name = "tbcCSVRead"
        Me.tbcCSVRead.SelectedIndex = 0
        Me.tbcCSVRead.Size = New System.Drawing.Size(460, 290)
        Me.tbcCSVRead.TabIndex = 53
        '
        'tabCSVFile
        '
        Me.tabCSVFile.CausesValidation = False
        Me.tabCSVFile.Controls.Add(Me.PCDFilePanel)
        Me.tabCSVFile.Location = New System.Drawing.Point(4, 22)
        Me.tabCSVFile.Name = "tabCSVFile"
        Me.tabCSVFile.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCSVFile.Size = New System.Drawing.Size(452, 264)
        Me.tabCSVFile.TabIndex = 0
        Me.tabCSVFile.Text = "PCD File"
        Me.tabCSVFile.UseVisualStyleBackColor = True
        '
        'PCDFilePanel
        '
        Me.PCDFilePanel.Controls.Add(Me.lblNotOnlyFullReport)
        Me.PCDFilePanel.Controls.Add(Me.cmbFileExtension)
        Me.PCDFilePanel.Controls.Add(Me.gpbHDLog)
        Me.PCDFilePanel.Controls.Add(Me.cmbHDLogInterval)
        Me.PCDFilePanel.Controls.Add(Me.txbMaxFiles)
        Me.PCDFilePanel.Controls.Add(Me.ckbFullReport)
        Me.PCDFilePanel.Controls.Add(Me.txbLocalDir)
        Me.PCDFilePanel.Controls.Add(Me.cmbSeparator)
        Me.PCDFilePanel.Controls.Add(Me.ckbExtendBackup)
        Me.PCDFilePanel.Controls.Add(Me.lblExtend)
        Me.PCDFilePanel.Controls.Add(Me.cmbFileExtended)
        Me.PCDFilePanel.Controls.Add(Me.lblExtension)
        Me.PCDFilePanel.Controls.Add(Me.cmdLocalDirBrowse)
        Me.PCDFilePanel.Controls.Add(Me.ckbRemoveFile)
        Me.PCDFilePanel.Controls.Add(Me.LblFileName)
        Me.PCDFilePanel.Controls.Add(Me.txbFileName)
        Me.PCDFilePanel.Controls.Add(Me.ckbMakeBackup)
        Me.PCDFilePanel.Controls.Add(Me.lblSepeator)
        Me.PCDFilePanel.Controls.Add(Me.lblMaxFiles)
        Me.PCDFilePanel.Location = New System.Drawing.Point(2, 3)
        Me.PCDFilePanel.Name = "PCDFilePanel"
        Me.PCDFilePanel.Size = New System.Drawing.Size(445, 349)
        Me.PCDFilePanel.TabIndex = 94
        '
        'lblNotOnlyFullReport
        '
        Me.lblNotOnlyFullReport.AutoSize = True
        Me.lblNotOnlyFullReport.ForeColor = System.Drawing.Color.Red
        Me.lblNotOnlyFullReport.Location = New System.Drawing.Point(143, 94)
        Me.lblNotOnlyFullReport.Name = "lblNotOnlyFullReport"
        Me.lblNotOnlyFullReport.Size = New System.Drawing.Size(208, 13)
        Me.lblNotOnlyFullReport.TabIndex = 91
        Me.lblNotOnlyFullReport.Text = "See also options of the  'PCD Reading' tab"
        '
        'cmbFileExtension
        '
        Me.cmbFileExtension.FormattingEnabled = True
        Me.cmbFileExtension.Items.AddRange(New Object() {"*", "DAT", "BIN", "CSV", "TXT", "BAK"})
        Me.cmbFileExtension.Location = New System.Drawing.Point(353, 22)
        Me.cmbFileExtension.Name = "cmbFileExtension"
        Me.cmbFileExtension.Size = New System.Drawing.Size(82, 21)
        Me.cmbFileExtension.TabIndex = 90
        '
        'gpbHDLog
        '
        Me.gpbHDLog.Controls.Add(Me.txbHDLogNext)
        Me.gpbHDLog.Controls.Add(Me.txbHDHour)
        Me.gpbHDLog.Controls.Add(Me.txbHDSecond)
        Me.gpbHDLog.Controls.Add(Me.txbHDMinute)
        Me.gpbHDLog.Controls.Add(Me.Label3)
        Me.gpbHDLog.Controls.Add(Me.Label10)
        Me.gpbHDLog.Controls.Add(Me.Label5)
        Me.gpbHDLog.Controls.Add(Me.Label13)
        Me.gpbHDLog.Controls.Add(Me.Label20)
        Me.gpbHDLog.Location = New System.Drawing.Point(8, 120)
        Me.gpbHDLog.Name = "gpbHDLog"
        Me.gpbHDLog.Size = New System.Drawing.Size(427, 46)
        Me.gpbHDLog.TabIndex = 89
        Me.gpbHDLog.TabStop = False
        Me.gpbHDLog.Text = "Full Report Time"
        '
        'txbHDLogNext
        '
        Me.txbHDLogNext.BackColor = System.Drawing.SystemColors.Control
        Me.txbHDLogNext.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbHDLogNext.Location = New System.Drawing.Point(294, 17)
        Me.txbHDLogNext.Name = "txbHDLogNext"
        Me.txbHDLogNext.ReadOnly = True
        Me.txbHDLogNext.Size = New System.Drawing.Size(127, 20)
        Me.txbHDLogNext.TabIndex = 68
        Me.txbHDLogNext.TabStop = False
        Me.txbHDLogNext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txbHDHour
        '
        Me.txbHDHour.AcceptsTab = True
        Me.txbHDHour.Location = New System.Drawing.Point(74, 17)
        Me.txbHDHour.Name = "txbHDHour"
        Me.txbHDHour.Size = New System.Drawing.Size(24, 20)
        Me.txbHDHour.TabIndex = 66
        Me.txbHDHour.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txbHDSecond
        '
        Me.txbHDSecond.AcceptsTab = True
        Me.txbHDSecond.Location = New System.Drawing.Point(173, 17)
        Me.txbHDSecond.Name = "txbHDSecond"
        Me.txbHDSecond.Size = New System.Drawing.Size(24, 20)
        Me.txbHDSecond.TabIndex = 64
        Me.txbHDSecond.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txbHDMinute
        '
        Me.txbHDMinute.AcceptsTab = True
        Me.txbHDMinute.Location = New System.Drawing.Point(122, 17)
        Me.txbHDMinute.Name = "txbHDMinute"
        Me.txbHDMinute.Size = New System.Drawing.Size(24, 20)
        Me.txbHDMinute.TabIndex = 62
        Me.txbHDMinute.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(98, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 13)
        Me.Label3.TabIndex = 67
        Me.Label3.Text = "hh"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(146, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 13)
        Me.Label10.TabIndex = 63
        Me.Label10.Text = "mm"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(198, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 13)
        Me.Label5.TabIndex = 65
        Me.Label5.Text = "ss"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(224, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 13)
        Me.Label13.TabIndex = 69
        Me.Label13.Text = "Next Read :"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 21)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 13)
        Me.Label20.TabIndex = 70
        Me.Label20.Text = "Read Time :"
        '
        'cmbHDLogInterval
        '
        Me.cmbHDLogInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHDLogInterval.FormattingEnabled = True
        Me.cmbHDLogInterval.Items.AddRange(New Object() {"per Day", "per Week", "per Month"})
        Me.cmbHDLogInterval.Location = New System.Drawing.Point(247, 21)
        Me.cmbHDLogInterval.Name = "cmbHDLogInterval"
        Me.cmbHDLogInterval.Size = New System.Drawing.Size(90, 21)
        Me.cmbHDLogInterval.TabIndex = 88
        '
        'txbMaxFiles
        '
        Me.txbMaxFiles.Location = New System.Drawing.Point(247, 64)
        Me.txbMaxFiles.Name = "txbMaxFiles"
        Me.txbMaxFiles.Size = New System.Drawing.Size(57, 20)
        Me.txbMaxFiles.TabIndex = 86
        '
        'ckbFullReport
        '
        Me.ckbFullReport.AutoSize = True
        Me.ckbFullReport.Location = New System.Drawing.Point(10, 93)
        Me.ckbFullReport.Name = "ckbFullReport"
        Me.ckbFullReport.Size = New System.Drawing.Size(101, 17)
        Me.ckbFullReport.TabIndex = 84
        Me.ckbFullReport.Text = "Full Report Only"
        Me.ckbFullReport.UseVisualStyleBackColor = True
        '
        'txbLocalDir
        '
        Me.txbLocalDir.Location = New System.Drawing.Point(8, 197)
        Me.txbLocalDir.Name = "txbLocalDir"
        Me.txbLocalDir.Size = New System.Drawing.Size(431, 20)
        Me.txbLocalDir.TabIndex = 59
        '
        'cmbSeparator
        '
        Me.cmbSeparator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeparator.FormattingEnabled = True
        Me.cmbSeparator.Items.AddRange(New Object() {"Semicolumn", "Comma", "Space", "Tabulator"})
        Me.cmbSeparator.Location = New System.Drawing.Point(8, 64)
        Me.cmbSeparator.Name = "cmbSeparator"
        Me.cmbSeparator.Size = New System.Drawing.Size(113, 21)
        Me.cmbSeparator.TabIndex = 80
        '
        'ckbExtendBackup
        '
        Me.ckbExtendBackup.AutoSize = True
        Me.ckbExtendBackup.Location = New System.Drawing.Point(10, 229)
        Me.ckbExtendBackup.Name = "ckbExtendBackup"
        Me.ckbExtendBackup.Size = New System.Drawing.Size(240, 17)
        Me.ckbExtendBackup.TabIndex = 65
        Me.ckbExtendBackup.Text = "Extend Copied File Name with Date and Time"
        Me.ckbExtendBackup.UseVisualStyleBackColor = True
        '
        'lblExtend
        '
        Me.lblExtend.AutoSize = True
        Me.lblExtend.Location = New System.Drawing.Point(248, 5)
        Me.lblExtend.Name = "lblExtend"
        Me.lblExtend.Size = New System.Drawing.Size(89, 13)
        Me.lblExtend.TabIndex = 63
        Me.lblExtend.Text = "Extended Name :"
        '
        'cmbFileExtended
        '
        Me.cmbFileExtended.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFileExtended.FormattingEnabled = True
        Me.cmbFileExtended.Items.AddRange(New Object() {"No", "Yes"})
        Me.cmbFileExtended.Location = New System.Drawing.Point(247, 21)
        Me.cmbFileExtended.Name = "cmbFileExtended"
        Me.cmbFileExtended.Size = New System.Drawing.Size(90, 21)
        Me.cmbFileExtended.TabIndex = 62
        '
        'lblExtension
        '
        Me.lblExtension.AutoSize = True
        Me.lblExtension.Location = New System.Drawing.Point(347, 5)
        Me.lblExtension.Name = "lblExtension"
        Me.lblExtension.Size = New System.Drawing.Size(81, 13)
        Me.lblExtension.TabIndex = 61
        Me.lblExtension.Text = " File Extension :"
        '
        'cmdLocalDirBrowse
        '
        Me.cmdLocalDirBrowse.Location = New System.Drawing.Point(359, 223)
        Me.cmdLocalDirBrowse.Name = "cmdLocalDirBrowse"
        Me.cmdLocalDirBrowse.Size = New System.Drawing.Size(80, 26)
        Me.cmdLocalDirBrowse.TabIndex = 60
        Me.cmdLocalDirBrowse.Text = "Browse ..."
        Me.cmdLocalDirBrowse.UseVisualStyleBackColor = True
        '
        'ckbRemoveFile
        '
        Me.ckbRemoveFile.AutoSize = True
        Me.ckbRemoveFile.Location = New System.Drawing.Point(10, 122)
        Me.ckbRemoveFile.Name = "ckbRemoveFile"
        Me.ckbRemoveFile.Size = New System.Drawing.Size(190, 17)
        Me.ckbRemoveFile.TabIndex = 57
        Me.ckbRemoveFile.Text = "Remove from Server after Reading"
        Me.ckbRemoveFile.UseVisualStyleBackColor = True
        '
        'LblFileName
        '
        Me.LblFileName.AutoSize = True
        Me.LblFileName.Location = New System.Drawing.Point(8, 5)
        Me.LblFileName.Name = "LblFileName"
        Me.LblFileName.Size = New System.Drawing.Size(60, 13)
        Me.LblFileName.TabIndex = 56
        Me.LblFileName.Text = "File Name :"
        '
        'txbFileName
        '
        Me.txbFileName.Location = New System.Drawing.Point(8, 22)
        Me.txbFileName.Name = "txbFileName"
        Me.txbFileName.Size = New System.Drawing.Size(225, 20)
        Me.txbFileName.TabIndex = 55
        '
        'ckbMakeBackup
        '
        Me.ckbMakeBackup.AutoSize = True
        Me.ckbMakeBackup.Location = New System.Drawing.Point(10, 176)
        Me.ckbMakeBackup.Name = "ckbMakeBackup"
        Me.ckbMakeBackup.Size = New System.Drawing.Size(168, 17)
        Me.ckbMakeBackup.TabIndex = 58
        Me.ckbMakeBackup.Text = "Copy PCD File into Directory..."
        Me.ckbMakeBackup.UseVisualStyleBackColor = True
        '
        'lblSepeator
        '
        Me.lblSepeator.AutoSize = True
        Me.lblSepeator.Location = New System.Drawing.Point(8, 47)
        Me.lblSepeator.Name = "lblSepeator"
        Me.lblSepeator.Size = New System.Drawing.Size(94, 13)
        Me.lblSepeator.TabIndex = 79
        Me.lblSepeator.Text = "Values Separator :"
        '
        'lblMaxFiles
        '
        Me.lblMaxFiles.AutoSize = True
        Me.lblMaxFiles.Location = New System.Drawing.Point(246, 47)
        Me.lblMaxFiles.Name = "lblMaxFiles"
        Me.lblMaxFiles.Size = New System.Drawing.Size(60, 13)
        Me.lblMaxFiles.TabIndex = 85
        Me.lblMaxFiles.Text = "Max. Files :"
        '
        'tabFixedInt
        '
        Me.tabFixedInt.Controls.Add(Me.PCDREadingPanel)
        Me.tabFixedInt.Controls.Add(Me.lblReadInterval)
        Me.tabFixedInt.Location = New System.Drawing.Point(4, 22)
        Me.tabFixedInt.Name = "tabFixedInt"
        Me.tabFixedInt.Size = New System.Drawing.Size(452, 264)
        Me.tabFixedInt.TabIndex = 2
        Me.tabFixedInt.Text = "PCD Reading"
        Me.tabFixedInt.UseVisualStyleBackColor = True
        '
        'PCDREadingPanel
        '
        Me.PCDREadingPanel.Controls.Add(Me.lblUnit)
        Me.PCDREadingPanel.Controls.Add(Me.lblInterval)
        Me.PCDREadingPanel.Controls.Add(Me.ckbSynchro)
        Me.PCDREadingPanel.Controls.Add(Me.gpbReading)
        Me.PCDREadingPanel.Controls.Add(Me.btnNextRead)
        Me.PCDREadingPanel.Controls.Add(Me.btnPrevRead)
        Me.PCDREadingPanel.Controls.Add(Me.txbNextSyncReading)
        Me.PCDREadingPanel.Controls.Add(Me.lblNextReading)
        Me.PCDREadingPanel.Controls.Add(Me.cmbInterval)
        Me.PCDREadingPanel.Controls.Add(Me.gpbSynchro)
        Me.PCDREadingPanel.Controls.Add(Me.cmbIntervalUnit)
        Me.PCDREadingPanel.Location = New System.Drawing.Point(5, 4)
        Me.PCDREadingPanel.Name = "PCDREadingPanel"
        Me.PCDREadingPanel.Size = New System.Drawing.Size(442, 240)
        Me.PCDREadingPanel.TabIndex = 71
        '
        'lblUnit
        '
        Me.lblUnit.AutoSize = True
        Me.lblUnit.Location = New System.Drawing.Point(105, 125)
        Me.lblUnit.Name = "lblUnit"
        Me.lblUnit.Size = New System.Drawing.Size(70, 13)
        Me.lblUnit.TabIndex = 72
        Me.lblUnit.Text = "Interval Unit :"
        '
        'lblInterval
        '
        Me.lblInterval.AutoSize = True
        Me.lblInterval.Location = New System.Drawing.Point(8, 125)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.Size = New System.Drawing.Size(83, 13)
        Me.lblInterval.TabIndex = 71
        Me.lblInterval.Text = "Report Interval :"
        '
        'ckbSynchro
        '
        Me.ckbSynchro.AutoSize = True
        Me.ckbSynchro.Location = New System.Drawing.Point(11, 93)
        Me.ckbSynchro.Name = "ckbSynchro"
        Me.ckbSynchro.Size = New System.Drawing.Size(128, 17)
        Me.ckbSynchro.TabIndex = 70
        Me.ckbSynchro.Text = "Asynchronous Report"
        Me.ckbSynchro.UseVisualStyleBackColor = True
        '
        'gpbReading
        '
        Me.gpbReading.Controls.Add(Me.lblReadingMode)
        Me.gpbReading.Location = New System.Drawing.Point(2, 5)
        Me.gpbReading.Name = "gpbReading"
        Me.gpbReading.Size = New System.Drawing.Size(433, 82)
        Me.gpbReading.TabIndex = 69
        Me.gpbReading.TabStop = False
        Me.gpbReading.Text = "Description"
        '
        'lblReadingMode
        '
        Me.lblReadingMode.Location = New System.Drawing.Point(6, 17)
        Me.lblReadingMode.Name = "lblReadingMode"
        Me.lblReadingMode.Size = New System.Drawing.Size(421, 55)
        Me.lblReadingMode.TabIndex = 67
        Me.lblReadingMode.Text = "lblReadingMode"
        '
        'btnNextRead
        '
        Me.btnNextRead.Location = New System.Drawing.Point(409, 140)
        Me.btnNextRead.Name = "btnNextRead"
        Me.btnNextRead.Size = New System.Drawing.Size(25, 25)
        Me.btnNextRead.TabIndex = 68
        Me.btnNextRead.Text = ">"
        Me.btnNextRead.UseVisualStyleBackColor = True
        '
        'btnPrevRead
        '
        Me.btnPrevRead.Location = New System.Drawing.Point(378, 140)
        Me.btnPrevRead.Name = "btnPrevRead"
        Me.btnPrevRead.Size = New System.Drawing.Size(25, 25)
        Me.btnPrevRead.TabIndex = 67
        Me.btnPrevRead.Text = "|"
        Me.btnPrevRead.UseVisualStyleBackColor = True
        '
        'txbNextSyncReading
        '
        Me.txbNextSyncReading.BackColor = System.Drawing.SystemColors.Control
        Me.txbNextSyncReading.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbNextSyncReading.Location = New System.Drawing.Point(229, 143)
        Me.txbNextSyncReading.Name = "txbNextSyncReading"
        Me.txbNextSyncReading.ReadOnly = True
        Me.txbNextSyncReading.Size = New System.Drawing.Size(141, 20)
        Me.txbNextSyncReading.TabIndex = 63
        Me.txbNextSyncReading.TabStop = False
        Me.txbNextSyncReading.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblNextReading
        '
        Me.lblNextReading.AutoSize = True
        Me.lblNextReading.Location = New System.Drawing.Point(227, 125)
        Me.lblNextReading.Name = "lblNextReading"
        Me.lblNextReading.Size = New System.Drawing.Size(64, 13)
        Me.lblNextReading.TabIndex = 64
        Me.lblNextReading.Text = "Next Read :"
        '
        'cmbInterval
        '
        Me.cmbInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInterval.FormattingEnabled = True
        Me.cmbInterval.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "10", "12", "15", "30"})
        Me.cmbInterval.Location = New System.Drawing.Point(12, 143)
        Me.cmbInterval.Name = "cmbInterval"
        Me.cmbInterval.Size = New System.Drawing.Size(73, 21)
        Me.cmbInterval.TabIndex = 62
        '
        'gpbSynchro
        '
        Me.gpbSynchro.Controls.Add(Me.cmbSynchroMonth)
        Me.gpbSynchro.Controls.Add(Me.txbSynchroDay)
        Me.gpbSynchro.Controls.Add(Me.txbSynchroHour)
        Me.gpbSynchro.Controls.Add(Me.txbSynchroSecond)
        Me.gpbSynchro.Controls.Add(Me.txbSynchroMinute)
        Me.gpbSynchro.Controls.Add(Me.lblSynchroDay)
        Me.gpbSynchro.Controls.Add(Me.Label4)
        Me.gpbSynchro.Controls.Add(Me.Label1)
        Me.gpbSynchro.Controls.Add(Me.Label2)
        Me.gpbSynchro.Controls.Add(Me.cmbSynchroWeek)
        Me.gpbSynchro.Location = New System.Drawing.Point(2, 174)
        Me.gpbSynchro.Name = "gpbSynchro"
        Me.gpbSynchro.Size = New System.Drawing.Size(434, 54)
        Me.gpbSynchro.TabIndex = 61
        Me.gpbSynchro.TabStop = False
        Me.gpbSynchro.Text = "Report Time Synchronization"
        '
        'cmbSynchroMonth
        '
        Me.cmbSynchroMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSynchroMonth.FormattingEnabled = True
        Me.cmbSynchroMonth.Items.AddRange(New Object() {"January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.cmbSynchroMonth.Location = New System.Drawing.Point(9, 22)
        Me.cmbSynchroMonth.Name = "cmbSynchroMonth"
        Me.cmbSynchroMonth.Size = New System.Drawing.Size(107, 21)
        Me.cmbSynchroMonth.TabIndex = 66
        '
        'txbSynchroDay
        '
        Me.txbSynchroDay.AcceptsTab = True
        Me.txbSynchroDay.Location = New System.Drawing.Point(206, 22)
        Me.txbSynchroDay.Name = "txbSynchroDay"
        Me.txbSynchroDay.Size = New System.Drawing.Size(48, 20)
        Me.txbSynchroDay.TabIndex = 62
        Me.txbSynchroDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txbSynchroHour
        '
        Me.txbSynchroHour.AcceptsTab = True
        Me.txbSynchroHour.Location = New System.Drawing.Point(275, 22)
        Me.txbSynchroHour.Name = "txbSynchroHour"
        Me.txbSynchroHour.Size = New System.Drawing.Size(24, 20)
        Me.txbSynchroHour.TabIndex = 60
        Me.txbSynchroHour.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txbSynchroSecond
        '
        Me.txbSynchroSecond.AcceptsTab = True
        Me.txbSynchroSecond.Location = New System.Drawing.Point(384, 22)
        Me.txbSynchroSecond.Name = "txbSynchroSecond"
        Me.txbSynchroSecond.Size = New System.Drawing.Size(24, 20)
        Me.txbSynchroSecond.TabIndex = 58
        Me.txbSynchroSecond.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txbSynchroMinute
        '
        Me.txbSynchroMinute.AcceptsTab = True
        Me.txbSynchroMinute.Location = New System.Drawing.Point(329, 22)
        Me.txbSynchroMinute.Name = "txbSynchroMinute"
        Me.txbSynchroMinute.Size = New System.Drawing.Size(24, 20)
        Me.txbSynchroMinute.TabIndex = 56
        Me.txbSynchroMinute.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSynchroDay
        '
        Me.lblSynchroDay.AutoSize = True
        Me.lblSynchroDay.Location = New System.Drawing.Point(127, 25)
        Me.lblSynchroDay.Name = "lblSynchroDay"
        Me.lblSynchroDay.Size = New System.Drawing.Size(76, 13)
        Me.lblSynchroDay.TabIndex = 63
        Me.lblSynchroDay.Text = "Day of month :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(301, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 13)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "hh"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(354, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 57
        Me.Label1.Text = "mm"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(410, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 13)
        Me.Label2.TabIndex = 59
        Me.Label2.Text = "ss"
        '
        'cmbSynchroWeek
        '
        Me.cmbSynchroWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSynchroWeek.FormattingEnabled = True
        Me.cmbSynchroWeek.Items.AddRange(New Object() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"})
        Me.cmbSynchroWeek.Location = New System.Drawing.Point(83, 22)
        Me.cmbSynchroWeek.Name = "cmbSynchroWeek"
        Me.cmbSynchroWeek.Size = New System.Drawing.Size(121, 21)
        Me.cmbSynchroWeek.TabIndex = 71
        '
        'cmbIntervalUnit
        '
        Me.cmbIntervalUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIntervalUnit.FormattingEnabled = True
        Me.cmbIntervalUnit.Items.AddRange(New Object() {"Minutes", "Hours", "Day", "Week", "Months"})
        Me.cmbIntervalUnit.Location = New System.Drawing.Point(108, 143)
        Me.cmbIntervalUnit.Name = "cmbIntervalUnit"
        Me.cmbIntervalUnit.Size = New System.Drawing.Size(102, 21)
        Me.cmbIntervalUnit.TabIndex = 59
        '
        'lblReadInterval
        '
        Me.lblReadInterval.AutoSize = True
        Me.lblReadInterval.Location = New System.Drawing.Point(6, 132)
        Me.lblReadInterval.Name = "lblReadInterval"
        Me.lblReadInterval.Size = New System.Drawing.Size(77, 13)
        Me.lblReadInterval.TabIndex = 60
        Me.lblReadInterval.Text = "Read Interval :"
        '
        'tabOutFile
        '
        Me.tabOutFile.Controls.Add(Me.OutputPanel)
        Me.tabOutFile.Location = New System.Drawing.Point(4, 22)
        Me.tabOutFile.Name = "tabOutFile"
        Me.tabOutFile.Padding = New System.Windows.Forms.Padding(3)
        Me.tabOutFile.Size = New System.Drawing.Size(452, 264)
        Me.tabOutFile.TabIndex = 1
        Me.tabOutFile.Text = "Output File"
        Me.tabOutFile.UseVisualStyleBackColor = True
        '
        'OutputPanel
        '
        Me.OutputPanel.Controls.Add(Me.ckbExportAsPDF)
        Me.OutputPanel.Controls.Add(Me.ckbOpenReport)
        Me.OutputPanel.Controls.Add(Me.txbOutFileName)
        Me.OutputPanel.Controls.Add(Me.cmbOutFileExtended)
        Me.OutputPanel.Controls.Add(Me.cmbOutFileType)
        Me.OutputPanel.Controls.Add(Me.txbOutFileCell)
        Me.OutputPanel.Controls.Add(Me.txbOutFileSheet)
        Me.OutputPanel.Controls.Add(Me.txbOutFileDir)
        Me.OutputPanel.Controls.Add(Me.txbOutFileTemplate)
        Me.OutputPanel.Controls.Add(Me.btnEditTemplate)
        Me.OutputPanel.Controls.Add(Me.rbtVertical)
        Me.OutputPanel.Controls.Add(Me.rbtHorizontal)
        Me.OutputPanel.Controls.Add(Me.Label21)
        Me.OutputPanel.Controls.Add(Me.lblFileSheet)
        Me.OutputPanel.Controls.Add(Me.btnBrowseTemplate)
        Me.OutputPanel.Controls.Add(Me.Label19)
        Me.OutputPanel.Controls.Add(Me.Label16)
        Me.OutputPanel.Controls.Add(Me.Label17)
        Me.OutputPanel.Controls.Add(Me.btnBrowseOutDir)
        Me.OutputPanel.Controls.Add(Me.ckbOutFileUseTemplate)
        Me.OutputPanel.Controls.Add(Me.lblOutFileName)
        Me.OutputPanel.Controls.Add(Me.ckbOutFileCSVName)
        Me.OutputPanel.Location = New System.Drawing.Point(2, 2)
        Me.OutputPanel.Name = "OutputPanel"
        Me.OutputPanel.Size = New System.Drawing.Size(448, 260)
        Me.OutputPanel.TabIndex = 91
        '
        'ckbExportAsPDF
        '
        Me.ckbExportAsPDF.AutoSize = True
        Me.ckbExportAsPDF.Location = New System.Drawing.Point(9, 215)
        Me.ckbExportAsPDF.Name = "ckbExportAsPDF"
        Me.ckbExportAsPDF.Size = New System.Drawing.Size(161, 17)
        Me.ckbExportAsPDF.TabIndex = 92
        Me.ckbExportAsPDF.Text = "Export generated file as PDF"
        Me.ckbExportAsPDF.UseVisualStyleBackColor = True
        '
        'ckbOpenReport
        '
        Me.ckbOpenReport.AutoSize = True
        Me.ckbOpenReport.Location = New System.Drawing.Point(9, 238)
        Me.ckbOpenReport.Name = "ckbOpenReport"
        Me.ckbOpenReport.Size = New System.Drawing.Size(198, 17)
        Me.ckbOpenReport.TabIndex = 90
        Me.ckbOpenReport.Text = "Open a Copy of the Created Reports"
        Me.ckbOpenReport.UseVisualStyleBackColor = True
        '
        'txbOutFileName
        '
        Me.txbOutFileName.Location = New System.Drawing.Point(9, 103)
        Me.txbOutFileName.Name = "txbOutFileName"
        Me.txbOutFileName.Size = New System.Drawing.Size(201, 20)
        Me.txbOutFileName.TabIndex = 66
        '
        'cmbOutFileExtended
        '
        Me.cmbOutFileExtended.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutFileExtended.FormattingEnabled = True
        Me.cmbOutFileExtended.Items.AddRange(New Object() {"None", "Index", "Date", "Time ", "Date & Time", "Year"})
        Me.cmbOutFileExtended.Location = New System.Drawing.Point(226, 102)
        Me.cmbOutFileExtended.Name = "cmbOutFileExtended"
        Me.cmbOutFileExtended.Size = New System.Drawing.Size(112, 21)
        Me.cmbOutFileExtended.TabIndex = 73
        '
        'cmbOutFileType
        '
        Me.cmbOutFileType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutFileType.FormattingEnabled = True
        Me.cmbOutFileType.Items.AddRange(New Object() {"Excel", "Excel 2007"})
        Me.cmbOutFileType.Location = New System.Drawing.Point(351, 102)
        Me.cmbOutFileType.Name = "cmbOutFileType"
        Me.cmbOutFileType.Size = New System.Drawing.Size(89, 21)
        Me.cmbOutFileType.TabIndex = 75
        '
        'txbOutFileCell
        '
        Me.txbOutFileCell.Location = New System.Drawing.Point(226, 146)
        Me.txbOutFileCell.Name = "txbOutFileCell"
        Me.txbOutFileCell.Size = New System.Drawing.Size(58, 20)
        Me.txbOutFileCell.TabIndex = 85
        '
        'txbOutFileSheet
        '
        Me.txbOutFileSheet.Location = New System.Drawing.Point(9, 146)
        Me.txbOutFileSheet.Name = "txbOutFileSheet"
        Me.txbOutFileSheet.Size = New System.Drawing.Size(201, 20)
        Me.txbOutFileSheet.TabIndex = 83
        '
        'txbOutFileDir
        '
        Me.txbOutFileDir.Location = New System.Drawing.Point(9, 189)
        Me.txbOutFileDir.Name = "txbOutFileDir"
        Me.txbOutFileDir.Size = New System.Drawing.Size(431, 20)
        Me.txbOutFileDir.TabIndex = 70
        '
        'txbOutFileTemplate
        '
        Me.txbOutFileTemplate.Location = New System.Drawing.Point(9, 31)
        Me.txbOutFileTemplate.Name = "txbOutFileTemplate"
        Me.txbOutFileTemplate.Size = New System.Drawing.Size(432, 20)
        Me.txbOutFileTemplate.TabIndex = 81
        '
        'btnEditTemplate
        '
        Me.btnEditTemplate.Location = New System.Drawing.Point(9, 57)
        Me.btnEditTemplate.Name = "btnEditTemplate"
        Me.btnEditTemplate.Size = New System.Drawing.Size(99, 25)
        Me.btnEditTemplate.TabIndex = 89
        Me.btnEditTemplate.Text = "Edit Template ..."
        Me.btnEditTemplate.UseVisualStyleBackColor = True
        '
        'rbtVertical
        '
        Me.rbtVertical.AutoSize = True
        Me.rbtVertical.Location = New System.Drawing.Point(300, 147)
        Me.rbtVertical.Name = "rbtVertical"
        Me.rbtVertical.Size = New System.Drawing.Size(60, 17)
        Me.rbtVertical.TabIndex = 88
        Me.rbtVertical.Text = "Vertical"
        Me.rbtVertical.UseVisualStyleBackColor = True
        '
        'rbtHorizontal
        '
        Me.rbtHorizontal.AutoSize = True
        Me.rbtHorizontal.Location = New System.Drawing.Point(368, 147)
        Me.rbtHorizontal.Name = "rbtHorizontal"
        Me.rbtHorizontal.Size = New System.Drawing.Size(72, 17)
        Me.rbtHorizontal.TabIndex = 87
        Me.rbtHorizontal.Text = "Horizontal"
        Me.rbtHorizontal.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(225, 129)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(55, 13)
        Me.Label21.TabIndex = 86
        Me.Label21.Text = "Start Cell :"
        '
        'lblFileSheet
        '
        Me.lblFileSheet.AutoSize = True
        Me.lblFileSheet.Location = New System.Drawing.Point(9, 129)
        Me.lblFileSheet.Name = "lblFileSheet"
        Me.lblFileSheet.Size = New System.Drawing.Size(95, 13)
        Me.lblFileSheet.TabIndex = 84
        Me.lblFileSheet.Text = "Output File Sheet :"
        '
        'btnBrowseTemplate
        '
        Me.btnBrowseTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowseTemplate.Location = New System.Drawing.Point(351, 56)
        Me.btnBrowseTemplate.Name = "btnBrowseTemplate"
        Me.btnBrowseTemplate.Size = New System.Drawing.Size(89, 25)
        Me.btnBrowseTemplate.TabIndex = 82
        Me.btnBrowseTemplate.Text = "Browse ..."
        Me.btnBrowseTemplate.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(9, 172)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(109, 13)
        Me.Label19.TabIndex = 77
        Me.Label19.Text = "Output File Directory :"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(223, 84)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 13)
        Me.Label16.TabIndex = 74
        Me.Label16.Text = "Extend Name :"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(355, 84)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(59, 13)
        Me.Label17.TabIndex = 72
        Me.Label17.Text = " File Type :"
        '
        'btnBrowseOutDir
        '
        Me.btnBrowseOutDir.Location = New System.Drawing.Point(351, 215)
        Me.btnBrowseOutDir.Name = "btnBrowseOutDir"
        Me.btnBrowseOutDir.Size = New System.Drawing.Size(89, 25)
        Me.btnBrowseOutDir.TabIndex = 71
        Me.btnBrowseOutDir.Text = "Browse ..."
        Me.btnBrowseOutDir.UseVisualStyleBackColor = True
        '
        'ckbOutFileUseTemplate
        '
        Me.ckbOutFileUseTemplate.AutoSize = True
        Me.ckbOutFileUseTemplate.Location = New System.Drawing.Point(11, 11)
        Me.ckbOutFileUseTemplate.Name = "ckbOutFileUseTemplate"
        Me.ckbOutFileUseTemplate.Size = New System.Drawing.Size(117, 17)
        Me.ckbOutFileUseTemplate.TabIndex = 79
        Me.ckbOutFileUseTemplate.Text = "Use Template File :"
        Me.ckbOutFileUseTemplate.UseVisualStyleBackColor = True
        '
        'lblOutFileName
        '
        Me.lblOutFileName.AutoSize = True
        Me.lblOutFileName.Location = New System.Drawing.Point(9, 84)
        Me.lblOutFileName.Name = "lblOutFileName"
        Me.lblOutFileName.Size = New System.Drawing.Size(95, 13)
        Me.lblOutFileName.TabIndex = 91
        Me.lblOutFileName.Text = "Output File Name :"
        '
        'ckbOutFileCSVName
        '
        Me.ckbOutFileCSVName.AutoSize = True
        Me.ckbOutFileCSVName.Location = New System.Drawing.Point(11, 83)
        Me.ckbOutFileCSVName.Name = "ckbOutFileCSVName"
        Me.ckbOutFileCSVName.Size = New System.Drawing.Size(120, 17)
        Me.ckbOutFileCSVName.TabIndex = 80
        Me.ckbOutFileCSVName.Text = "Use PCD File Name"
        Me.ckbOutFileCSVName.UseVisualStyleBackColor = True
        '
        'tabPostCall
        '
        Me.tabPostCall.Controls.Add(Me.PostTaskPanel)
        Me.tabPostCall.Location = New System.Drawing.Point(4, 22)
        Me.tabPostCall.Name = "tabPostCall"
        Me.tabPostCall.Size = New System.Drawing.Size(452, 264)
        Me.tabPostCall.TabIndex = 5
        Me.tabPostCall.Text = "Post Task Call"
        Me.tabPostCall.UseVisualStyleBackColor = True
        '
        'btnBrowseCallExecutable
        '
        Me.btnBrowseCallExecutable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowseCallExecutable.Location = New System.Drawing.Point(353, 30)
        Me.btnBrowseCallExecutable.Name = "btnBrowseCallExecutable"
        Me.btnBrowseCallExecutable.Size = New System.Drawing.Size(89, 25)
        Me.btnBrowseCallExecutable.TabIndex = 86
        Me.btnBrowseCallExecutable.Text = "Browse ..."
        Me.btnBrowseCallExecutable.UseVisualStyleBackColor = True
        '
        'lblPostTaskArguments
        '
        Me.lblPostTaskArguments.AutoSize = True
        Me.lblPostTaskArguments.Location = New System.Drawing.Point(10, 66)
        Me.lblPostTaskArguments.Name = "lblPostTaskArguments"
        Me.lblPostTaskArguments.Size = New System.Drawing.Size(63, 13)
        Me.lblPostTaskArguments.TabIndex = 85
        Me.lblPostTaskArguments.Text = "Arguments :"
        '
        'txbPostTaskArg
        '
        Me.txbPostTaskArg.Location = New System.Drawing.Point(11, 82)
        Me.txbPostTaskArg.Name = "txbPostTaskArg"
        Me.txbPostTaskArg.Size = New System.Drawing.Size(431, 20)
        Me.txbPostTaskArg.TabIndex = 84
        '
        'txbPostTaskExe
        '
        Me.txbPostTaskExe.Location = New System.Drawing.Point(11, 33)
        Me.txbPostTaskExe.Name = "txbPostTaskExe"
        Me.txbPostTaskExe.Size = New System.Drawing.Size(337, 20)
        Me.txbPostTaskExe.TabIndex = 83
        '
        'ckbPostTaskCall
        '
        Me.ckbPostTaskCall.AutoSize = True
        Me.ckbPostTaskCall.Location = New System.Drawing.Point(13, 13)
        Me.ckbPostTaskCall.Name = "ckbPostTaskCall"
        Me.ckbPostTaskCall.Size = New System.Drawing.Size(190, 17)
        Me.ckbPostTaskCall.TabIndex = 82
        Me.ckbPostTaskCall.Text = "Call executable after finished task :"
        Me.ckbPostTaskCall.UseVisualStyleBackColor = True
        '
        'tabFTPStatus
        '
        Me.tabFTPStatus.Controls.Add(Me.FTPPanel)
        Me.tabFTPStatus.Location = New System.Drawing.Point(4, 22)
        Me.tabFTPStatus.Name = "tabFTPStatus"
        Me.tabFTPStatus.Size = New System.Drawing.Size(452, 264)
        Me.tabFTPStatus.TabIndex = 4
        Me.tabFTPStatus.Text = "FTP Status"
        Me.tabFTPStatus.UseVisualStyleBackColor = True
        '
        'FTPPanel
        '
        Me.FTPPanel.Controls.Add(Me.lsbFTPStatus)
        Me.FTPPanel.Controls.Add(Me.btnClearFTPTest)
        Me.FTPPanel.Controls.Add(Me.lblFTPStatus)
        Me.FTPPanel.Location = New System.Drawing.Point(3, 4)
        Me.FTPPanel.Name = "FTPPanel"
        Me.FTPPanel.Size = New System.Drawing.Size(448, 259)
        Me.FTPPanel.TabIndex = 48
        '
        'lsbFTPStatus
        '
        Me.lsbFTPStatus.FormattingEnabled = True
        Me.lsbFTPStatus.Location = New System.Drawing.Point(2, 41)
        Me.lsbFTPStatus.Name = "lsbFTPStatus"
        Me.lsbFTPStatus.Size = New System.Drawing.Size(442, 199)
        Me.lsbFTPStatus.TabIndex = 47
        '
        'btnClearFTPTest
        '
        Me.btnClearFTPTest.Location = New System.Drawing.Point(364, 9)
        Me.btnClearFTPTest.Name = "btnClearFTPTest"
        Me.btnClearFTPTest.Size = New System.Drawing.Size(82, 23)
        Me.btnClearFTPTest.TabIndex = 46
        Me.btnClearFTPTest.Text = "Clear"
        Me.btnClearFTPTest.UseVisualStyleBackColor = True
        '
        'lblFTPStatus
        '
        Me.lblFTPStatus.AutoSize = True
        Me.lblFTPStatus.Location = New System.Drawing.Point(4, 14)
        Me.lblFTPStatus.Name = "lblFTPStatus"
        Me.lblFTPStatus.Size = New System.Drawing.Size(67, 13)
        Me.lblFTPStatus.TabIndex = 44
        Me.lblFTPStatus.Text = "lblFTPStatus"
        '
        'gpbFTPSever
        '
        Me.gpbFTPSever.Controls.Add(Me.FTPServerPanel)
        Me.gpbFTPSever.Location = New System.Drawing.Point(12, 139)
        Me.gpbFTPSever.Name = "gpbFTPSever"
        Me.gpbFTPSever.Size = New System.Drawing.Size(460, 161)
        Me.gpbFTPSever.TabIndex = 44
        Me.gpbFTPSever.TabStop = False
        Me.gpbFTPSever.Text = "FTP Server Settings (PCD)"
        '
        'FTPServerPanel
        '
        Me.FTPServerPanel.Controls.Add(Me.ckbFTPPassiveMode)
        Me.FTPServerPanel.Controls.Add(Me.btnDefault)
        Me.FTPServerPanel.Controls.Add(Me.cmdFTPScan)
        Me.FTPServerPanel.Controls.Add(Me.txbFTPServer)
        Me.FTPServerPanel.Controls.Add(Me.lblScanIP)
        Me.FTPServerPanel.Controls.Add(Me.txbServerDir)
        Me.FTPServerPanel.Controls.Add(Me.Label6)
        Me.FTPServerPanel.Controls.Add(Me.txbPassword)
        Me.FTPServerPanel.Controls.Add(Me.Label7)
        Me.FTPServerPanel.Controls.Add(Me.txbUserName)
        Me.FTPServerPanel.Controls.Add(Me.Label8)
        Me.FTPServerPanel.Location = New System.Drawing.Point(5, 16)
        Me.FTPServerPanel.Name = "FTPServerPanel"
        Me.FTPServerPanel.Size = New System.Drawing.Size(454, 139)
        Me.FTPServerPanel.TabIndex = 52
        '
        'ckbFTPPassiveMode
        '
        Me.ckbFTPPassiveMode.AutoSize = True
        Me.ckbFTPPassiveMode.Location = New System.Drawing.Point(324, 3)
        Me.ckbFTPPassiveMode.Name = "ckbFTPPassiveMode"
        Me.ckbFTPPassiveMode.Size = New System.Drawing.Size(113, 17)
        Me.ckbFTPPassiveMode.TabIndex = 52
        Me.ckbFTPPassiveMode.Text = "Use passive mode"
        Me.ckbFTPPassiveMode.UseVisualStyleBackColor = True
        '
        'btnDefault
        '
        Me.btnDefault.Location = New System.Drawing.Point(397, 61)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(49, 26)
        Me.btnDefault.TabIndex = 51
        Me.btnDefault.Text = "Def."
        Me.btnDefault.UseVisualStyleBackColor = True
        '
        'cmdFTPScan
        '
        Me.cmdFTPScan.Location = New System.Drawing.Point(356, 105)
        Me.cmdFTPScan.Name = "cmdFTPScan"
        Me.cmdFTPScan.Size = New System.Drawing.Size(90, 26)
        Me.cmdFTPScan.TabIndex = 50
        Me.cmdFTPScan.Text = "FTP Test"
        Me.cmdFTPScan.UseVisualStyleBackColor = True
        '
        'txbFTPServer
        '
        Me.txbFTPServer.Location = New System.Drawing.Point(4, 20)
        Me.txbFTPServer.Name = "txbFTPServer"
        Me.txbFTPServer.Size = New System.Drawing.Size(442, 20)
        Me.txbFTPServer.TabIndex = 47
        '
        'lblScanIP
        '
        Me.lblScanIP.AutoSize = True
        Me.lblScanIP.Location = New System.Drawing.Point(1, 4)
        Me.lblScanIP.Name = "lblScanIP"
        Me.lblScanIP.Size = New System.Drawing.Size(108, 13)
        Me.lblScanIP.TabIndex = 48
        Me.lblScanIP.Text = "FTP Server Address :"
        '
        'txbServerDir
        '
        Me.txbServerDir.Location = New System.Drawing.Point(4, 108)
        Me.txbServerDir.Name = "txbServerDir"
        Me.txbServerDir.Size = New System.Drawing.Size(336, 20)
        Me.txbServerDir.TabIndex = 45
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(1, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 13)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "FTP Server Directory :"
        '
        'txbPassword
        '
        Me.txbPassword.Location = New System.Drawing.Point(238, 65)
        Me.txbPassword.Name = "txbPassword"
        Me.txbPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txbPassword.Size = New System.Drawing.Size(145, 20)
        Me.txbPassword.TabIndex = 44
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(235, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(116, 13)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "FTP Server Password :"
        '
        'txbUserName
        '
        Me.txbUserName.Location = New System.Drawing.Point(4, 65)
        Me.txbUserName.Name = "txbUserName"
        Me.txbUserName.Size = New System.Drawing.Size(208, 20)
        Me.txbUserName.TabIndex = 41
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(1, 49)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(123, 13)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "FTP Server User Name :"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(14, 153)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(214, 17)
        Me.CheckBox1.TabIndex = 65
        Me.CheckBox1.Text = "Extend Local Backup File (Date + Time)"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Default", "DAT", "BIN", "CSV", "TXT", "BAK"})
        Me.ComboBox1.Location = New System.Drawing.Point(361, 36)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(82, 21)
        Me.ComboBox1.TabIndex = 64
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(226, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(89, 13)
        Me.Label11.TabIndex = 63
        Me.Label11.Text = "Extended Name :"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"None", "Index", "Date", "Time ", "Date & Time"})
        Me.ComboBox2.Location = New System.Drawing.Point(229, 35)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(115, 21)
        Me.ComboBox2.TabIndex = 62
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(356, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(81, 13)
        Me.Label14.TabIndex = 61
        Me.Label14.Text = " File Extension :"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(339, 146)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 29)
        Me.Button1.TabIndex = 60
        Me.Button1.Text = "Browse..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 120)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(431, 20)
        Me.TextBox1.TabIndex = 59
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(14, 97)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(211, 17)
        Me.CheckBox2.TabIndex = 58
        Me.CheckBox2.Text = "Make a Local Backup in the Directory :"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(14, 69)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(190, 17)
        Me.CheckBox3.TabIndex = 57
        Me.CheckBox3.Text = "Remove from Server after Reading"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(11, 18)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(84, 13)
        Me.Label15.TabIndex = 56
        Me.Label15.Text = "CSV File Name :"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(12, 36)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(201, 20)
        Me.TextBox2.TabIndex = 55
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog1"
        '
        'TaskNavigator
        '
        Me.TaskNavigator.AddNewItem = Me.btnNewTask
        Me.TaskNavigator.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskNavigator.AutoSize = False
        Me.TaskNavigator.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TaskNavigator.CountItem = Me.TaskOfTasks
        Me.TaskNavigator.CountItemFormat = "Task 199 of 200"
        Me.TaskNavigator.DeleteItem = Me.btnDeleteTask
        Me.TaskNavigator.Dock = System.Windows.Forms.DockStyle.None
        Me.TaskNavigator.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TaskNavigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FirstTask, Me.PreviousTask, Me.BindingNavigatorSeparator, Me.SelectedTask, Me.TaskOfTasks, Me.BindingNavigatorSeparator1, Me.NextTask, Me.LastTask, Me.BindingNavigatorSeparator2, Me.btnDuplicateTask, Me.btnNewTask, Me.btnDeleteTask, Me.CloseTask, Me.ApplyTaskModif})
        Me.TaskNavigator.Location = New System.Drawing.Point(12, 9)
        Me.TaskNavigator.MoveFirstItem = Me.FirstTask
        Me.TaskNavigator.MoveLastItem = Me.LastTask
        Me.TaskNavigator.MoveNextItem = Me.NextTask
        Me.TaskNavigator.MovePreviousItem = Me.PreviousTask
        Me.TaskNavigator.Name = "TaskNavigator"
        Me.TaskNavigator.PositionItem = Me.SelectedTask
        Me.TaskNavigator.Size = New System.Drawing.Size(484, 27)
        Me.TaskNavigator.TabIndex = 37
        Me.TaskNavigator.Text = "TaskNavigator"
        '
        'btnNewTask
        '
        Me.btnNewTask.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNewTask.Image = CType(resources.GetObject("btnNewTask.Image"), System.Drawing.Image)
        Me.btnNewTask.Name = "btnNewTask"
        Me.btnNewTask.RightToLeftAutoMirrorImage = True
        Me.btnNewTask.Size = New System.Drawing.Size(23, 24)
        Me.btnNewTask.Text = "Add New Task"
        '
        'TaskOfTasks
        '
        Me.TaskOfTasks.AutoSize = False
        Me.TaskOfTasks.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TaskOfTasks.Name = "TaskOfTasks"
        Me.TaskOfTasks.Size = New System.Drawing.Size(100, 24)
        Me.TaskOfTasks.Text = "Task 199 of 200"
        Me.TaskOfTasks.ToolTipText = "Task to be configurated"
        '
        'btnDeleteTask
        '
        Me.btnDeleteTask.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDeleteTask.Image = CType(resources.GetObject("btnDeleteTask.Image"), System.Drawing.Image)
        Me.btnDeleteTask.Name = "btnDeleteTask"
        Me.btnDeleteTask.RightToLeftAutoMirrorImage = True
        Me.btnDeleteTask.Size = New System.Drawing.Size(23, 24)
        Me.btnDeleteTask.Text = "Remove Task"
        '
        'FirstTask
        '
        Me.FirstTask.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FirstTask.Image = CType(resources.GetObject("FirstTask.Image"), System.Drawing.Image)
        Me.FirstTask.Name = "FirstTask"
        Me.FirstTask.Padding = New System.Windows.Forms.Padding(12, 4, 0, 0)
        Me.FirstTask.RightToLeftAutoMirrorImage = True
        Me.FirstTask.Size = New System.Drawing.Size(32, 24)
        Me.FirstTask.Text = "First Task"
        '
        'PreviousTask
        '
        Me.PreviousTask.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PreviousTask.Image = CType(resources.GetObject("PreviousTask.Image"), System.Drawing.Image)
        Me.PreviousTask.Name = "PreviousTask"
        Me.PreviousTask.RightToLeftAutoMirrorImage = True
        Me.PreviousTask.Size = New System.Drawing.Size(23, 24)
        Me.PreviousTask.Text = "Previous Task"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 27)
        '
        'SelectedTask
        '
        Me.SelectedTask.AccessibleName = "Position"
        Me.SelectedTask.AutoSize = False
        Me.SelectedTask.Name = "SelectedTask"
        Me.SelectedTask.Size = New System.Drawing.Size(30, 27)
        Me.SelectedTask.Text = "0"
        Me.SelectedTask.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SelectedTask.ToolTipText = "Selected Task"
        Me.SelectedTask.Visible = False
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'NextTask
        '
        Me.NextTask.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NextTask.Image = CType(resources.GetObject("NextTask.Image"), System.Drawing.Image)
        Me.NextTask.Name = "NextTask"
        Me.NextTask.RightToLeftAutoMirrorImage = True
        Me.NextTask.Size = New System.Drawing.Size(23, 24)
        Me.NextTask.Text = "Next Task"
        '
        'LastTask
        '
        Me.LastTask.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.LastTask.Image = CType(resources.GetObject("LastTask.Image"), System.Drawing.Image)
        Me.LastTask.Name = "LastTask"
        Me.LastTask.RightToLeftAutoMirrorImage = True
        Me.LastTask.Size = New System.Drawing.Size(23, 24)
        Me.LastTask.Text = "Last Task"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 27)
        '
        'btnDuplicateTask
        '
        Me.btnDuplicateTask.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDuplicateTask.Image = CType(resources.GetObject("btnDuplicateTask.Image"), System.Drawing.Image)
        Me.btnDuplicateTask.Name = "btnDuplicateTask"
        Me.btnDuplicateTask.RightToLeftAutoMirrorImage = True
        Me.btnDuplicateTask.Size = New System.Drawing.Size(23, 24)
        Me.btnDuplicateTask.Text = "Duplicate Task"
        '
        'CloseTask
        '
        Me.CloseTask.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CloseTask.AutoSize = False
        Me.CloseTask.Checked = True
        Me.CloseTask.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CloseTask.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CloseTask.Image = CType(resources.GetObject("CloseTask.Image"), System.Drawing.Image)
        Me.CloseTask.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CloseTask.Name = "CloseTask"
        Me.CloseTask.Size = New System.Drawing.Size(70, 24)
        Me.CloseTask.Text = "Close"
        Me.CloseTask.ToolTipText = "Close the Application"
        '
        'ApplyTaskModif
        '
        Me.ApplyTaskModif.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ApplyTaskModif.AutoSize = False
        Me.ApplyTaskModif.Checked = True
        Me.ApplyTaskModif.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ApplyTaskModif.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ApplyTaskModif.Image = CType(resources.GetObject("ApplyTaskModif.Image"), System.Drawing.Image)
        Me.ApplyTaskModif.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ApplyTaskModif.Margin = New System.Windows.Forms.Padding(4, 1, 4, 2)
        Me.ApplyTaskModif.Name = "ApplyTaskModif"
        Me.ApplyTaskModif.Size = New System.Drawing.Size(60, 24)
        Me.ApplyTaskModif.Text = "Apply"
        Me.ApplyTaskModif.ToolTipText = "Apply Task Modifications"
        '
        'PostTaskPanel
        '
        Me.PostTaskPanel.Controls.Add(Me.ckbPostTaskCall)
        Me.PostTaskPanel.Controls.Add(Me.btnBrowseCallExecutable)
        Me.PostTaskPanel.Controls.Add(Me.txbPostTaskExe)
        Me.PostTaskPanel.Controls.Add(Me.lblPostTaskArguments)
        Me.PostTaskPanel.Controls.Add(Me.txbPostTaskArg)
        Me.PostTaskPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PostTaskPanel.Location = New System.Drawing.Point(0, 0)
        Me.PostTaskPanel.Name = "PostTaskPanel"
        Me.PostTaskPanel.Size = New System.Drawing.Size(452, 264)
        Me.PostTaskPanel.TabIndex = 87
        '
        'TaskForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(506, 666)
        Me.Controls.Add(Me.TaskNavigator)
        Me.Controls.Add(Me.gpbEditTask)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TaskForm"
        Me.Text = "Report Configuration"
        Me.gpbEditTask.ResumeLayout(False)
        Me.gpbEditTask.PerformLayout()
        Me.gpbFBox.ResumeLayout(False)
        Me.gpbFBox.PerformLayout()
        Me.tbcCSVRead.ResumeLayout(False)
        Me.tabCSVFile.ResumeLayout(False)
        Me.PCDFilePanel.ResumeLayout(False)
        Me.PCDFilePanel.PerformLayout()
        Me.gpbHDLog.ResumeLayout(False)
        Me.gpbHDLog.PerformLayout()
        Me.tabFixedInt.ResumeLayout(False)
        Me.tabFixedInt.PerformLayout()
        Me.PCDREadingPanel.ResumeLayout(False)
        Me.PCDREadingPanel.PerformLayout()
        Me.gpbReading.ResumeLayout(False)
        Me.gpbSynchro.ResumeLayout(False)
        Me.gpbSynchro.PerformLayout()
        Me.tabOutFile.ResumeLayout(False)
        Me.OutputPanel.ResumeLayout(False)
        Me.OutputPanel.PerformLayout()
        Me.tabPostCall.ResumeLayout(False)
        Me.tabFTPStatus.ResumeLayout(False)
        Me.FTPPanel.ResumeLayout(False)
        Me.FTPPanel.PerformLayout()
        Me.gpbFTPSever.ResumeLayout(False)
        Me.FTPServerPanel.ResumeLayout(False)
        Me.FTPServerPanel.PerformLayout()
        CType(Me.TaskNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TaskNavigator.ResumeLayout(False)
        Me.TaskNavigator.PerformLayout()
        Me.PostTaskPanel.ResumeLayout(False)
        Me.PostTaskPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
