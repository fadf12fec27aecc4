<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaskForm
    Inherits System.Windows.Forms.Form

    Private m_FTPServer As String
    Private m_FTPUser As String
    Private m_FTPDirectory As String
    Private m_FTPPassword As String
    Private m_FTPExtension As String
    Private m_FTPError As String
    Private m_ReadMode As Integer
    Private m_ReadInt As Integer
    Private LoadingTask As Boolean
    Private EditTask As ReportFunctions.NG_Task
    Private EditLast As ReportFunctions.NG_Last
    Private NextSyncTime As DateTime
    Private NextAsyncTime As DateTime
    Private FuturAsyncTime As DateTime
    Private components As System.ComponentModel.IContainer

    Friend WithEvents gpbEditTask As System.Windows.Forms.GroupBox
    Friend WithEvents gpbFTPSever As System.Windows.Forms.GroupBox
    Friend WithEvents txbFTPServer As System.Windows.Forms.TextBox
    Friend WithEvents lblScanIP As System.Windows.Forms.Label
    Friend WithEvents txbServerDir As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txbPassword As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txbUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdFTPScan As System.Windows.Forms.Button
    Friend WithEvents fbdBackupDir As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents tbcCSVRead As System.Windows.Forms.TabControl
    Friend WithEvents tabCSVFile As System.Windows.Forms.TabPage
    Friend WithEvents cmdLocalDirBrowse As System.Windows.Forms.Button
    Friend WithEvents txbLocalDir As System.Windows.Forms.TextBox
    Friend WithEvents ckbMakeBackup As System.Windows.Forms.CheckBox
    Friend WithEvents tabOutFile As System.Windows.Forms.TabPage
    Friend WithEvents tabFixedInt As System.Windows.Forms.TabPage
    Friend WithEvents cmbInterval As System.Windows.Forms.ComboBox
    Friend WithEvents gpbSynchro As System.Windows.Forms.GroupBox
    Friend WithEvents lblSynchroDay As System.Windows.Forms.Label
    Friend WithEvents txbSynchroDay As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txbSynchroHour As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txbSynchroSecond As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txbSynchroMinute As System.Windows.Forms.TextBox
    Friend WithEvents lblReadInterval As System.Windows.Forms.Label
    Friend WithEvents cmbIntervalUnit As System.Windows.Forms.ComboBox
    Friend WithEvents txbNextSyncReading As System.Windows.Forms.TextBox
    Friend WithEvents lblNextReading As System.Windows.Forms.Label
    Friend WithEvents ckbExtendBackup As System.Windows.Forms.CheckBox
    Friend WithEvents tabFTPStatus As System.Windows.Forms.TabPage
    Friend WithEvents lblFTPStatus As System.Windows.Forms.Label
    Friend WithEvents btnClearFTPTest As System.Windows.Forms.Button
    Friend WithEvents lsbFTPStatus As System.Windows.Forms.ListBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbOutFileExtended As System.Windows.Forms.ComboBox
    Friend WithEvents btnBrowseOutDir As System.Windows.Forms.Button
    Friend WithEvents txbOutFileDir As System.Windows.Forms.TextBox
    Friend WithEvents txbOutFileName As System.Windows.Forms.TextBox
    Friend WithEvents ckbOutFileUseTemplate As System.Windows.Forms.CheckBox
    Friend WithEvents cmbOutFileType As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ckbOutFileCSVName As System.Windows.Forms.CheckBox
    Friend WithEvents btnBrowseTemplate As System.Windows.Forms.Button
    Friend WithEvents txbOutFileTemplate As System.Windows.Forms.TextBox
    Friend WithEvents lblFileSheet As System.Windows.Forms.Label
    Friend WithEvents txbOutFileSheet As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txbOutFileCell As System.Windows.Forms.TextBox
    Friend WithEvents rbtVertical As System.Windows.Forms.RadioButton
    Friend WithEvents rbtHorizontal As System.Windows.Forms.RadioButton
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnEditTemplate As System.Windows.Forms.Button
    Friend WithEvents btnNextRead As System.Windows.Forms.Button
    Friend WithEvents btnPrevRead As System.Windows.Forms.Button
    Friend WithEvents gpbReading As System.Windows.Forms.GroupBox
    Friend WithEvents lblReadingMode As System.Windows.Forms.Label
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    Friend WithEvents ckbSynchro As System.Windows.Forms.CheckBox
    Friend WithEvents cmbSynchroMonth As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSynchroWeek As System.Windows.Forms.ComboBox
    Friend WithEvents ckbOpenReport As System.Windows.Forms.CheckBox
    Friend WithEvents PCDFilePanel As System.Windows.Forms.Panel
    Friend WithEvents cmbFileExtension As System.Windows.Forms.ComboBox
    Friend WithEvents gpbHDLog As System.Windows.Forms.GroupBox
    Friend WithEvents txbHDLogNext As System.Windows.Forms.TextBox
    Friend WithEvents txbHDHour As System.Windows.Forms.TextBox
    Friend WithEvents txbHDSecond As System.Windows.Forms.TextBox
    Friend WithEvents txbHDMinute As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmbHDLogInterval As System.Windows.Forms.ComboBox
    Friend WithEvents txbMaxFiles As System.Windows.Forms.TextBox
    Friend WithEvents ckbFullReport As System.Windows.Forms.CheckBox
    Friend WithEvents cmbSeparator As System.Windows.Forms.ComboBox
    Friend WithEvents lblExtend As System.Windows.Forms.Label
    Friend WithEvents cmbFileExtended As System.Windows.Forms.ComboBox
    Friend WithEvents lblExtension As System.Windows.Forms.Label
    Friend WithEvents ckbRemoveFile As System.Windows.Forms.CheckBox
    Friend WithEvents LblFileName As System.Windows.Forms.Label
    Friend WithEvents txbFileName As System.Windows.Forms.TextBox
    Friend WithEvents lblSepeator As System.Windows.Forms.Label
    Friend WithEvents lblMaxFiles As System.Windows.Forms.Label
    Friend WithEvents PCDREadingPanel As System.Windows.Forms.Panel
    Friend WithEvents OutputPanel As System.Windows.Forms.Panel
    Friend WithEvents FTPPanel As System.Windows.Forms.Panel
    Friend WithEvents FTPServerPanel As System.Windows.Forms.Panel
    Friend WithEvents lblAppTypeText As System.Windows.Forms.Label
    Friend WithEvents lblNotOnlyFullReport As System.Windows.Forms.Label
    Friend WithEvents lblUnit As System.Windows.Forms.Label
    Friend WithEvents lblInterval As System.Windows.Forms.Label
    Friend WithEvents lblOutFileName As System.Windows.Forms.Label
    Friend WithEvents gpbFBox As System.Windows.Forms.GroupBox
    Friend WithEvents rbtHDLog As System.Windows.Forms.RadioButton
    Friend WithEvents rbtLogToFile As System.Windows.Forms.RadioButton
    Friend WithEvents ckbEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents TaskNavigator As System.Windows.Forms.BindingNavigator
    Friend WithEvents btnNewTask As System.Windows.Forms.ToolStripButton
    Friend WithEvents TaskOfTasks As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnDeleteTask As System.Windows.Forms.ToolStripButton
    Friend WithEvents FirstTask As System.Windows.Forms.ToolStripButton
    Friend WithEvents PreviousTask As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NextTask As System.Windows.Forms.ToolStripButton
    Friend WithEvents LastTask As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectedTask As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnDuplicateTask As System.Windows.Forms.ToolStripButton
    Friend WithEvents txbTaskName As System.Windows.Forms.TextBox
    Friend WithEvents ApplyTaskModif As System.Windows.Forms.ToolStripButton
    Friend WithEvents CloseTask As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTestTask As System.Windows.Forms.Button
    Friend WithEvents ckbFTPPassiveMode As System.Windows.Forms.CheckBox
    Friend WithEvents tabPostCall As System.Windows.Forms.TabPage
    Friend WithEvents lblPostTaskArguments As System.Windows.Forms.Label
    Friend WithEvents txbPostTaskArg As System.Windows.Forms.TextBox
    Friend WithEvents txbPostTaskExe As System.Windows.Forms.TextBox
    Friend WithEvents ckbPostTaskCall As System.Windows.Forms.CheckBox
    Friend WithEvents ckbExportAsPDF As System.Windows.Forms.CheckBox
    Friend WithEvents btnBrowseCallExecutable As System.Windows.Forms.Button
    Friend WithEvents PostTaskPanel As System.Windows.Forms.Panel
End Class
