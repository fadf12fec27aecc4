''' <summary>
''' The program's start: it reads the task file, probes Excel and opens the Report Configuration.
''' It shows no window of its own, and the program ends when the Report Configuration closes.
''' </summary>
Public Class StartForm
    Inherits System.Windows.Forms.Form

    Private Sub StartForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The task file is the first argument, else PribeTec.ini beside the program.
        If My.Application.CommandLineArgs.Count > 0 Then
            Call startApplication(My.Application.CommandLineArgs(0))
        Else
            Call startApplication(IO.Path.Combine(My.Application.Info.DirectoryPath, "PribeTec.ini"))
        End If
        TaskForm.ShowDialog()
        Me.Close()
    End Sub

    ''' <summary>Reads the task file into NGApp, Task() and Last(), and probes Excel.</summary>
    Friend Shared Sub startApplication(ByVal sFile As String)
        Dim sError As String = ""

        NGApp.StartFile = IO.Path.GetFullPath(sFile)
        NGApp.Directory = IO.Path.GetDirectoryName(NGApp.StartFile)
        ' Relative paths in the task file are taken from its folder.
        IO.Directory.SetCurrentDirectory(NGApp.Directory)
        Call ReadTaskFromFile(NGApp.StartFile)
        Call tracePribeTec("Task File : " & IO.Path.GetFileName(NGApp.StartFile), "Read Task File : " & NGApp.StartFile)

        NGApp.ExcelVersion = testExcelApplication(sError)
        If NGApp.ExcelVersion = 0 Then Call tracePribeTec("Excel Application", sError)
    End Sub

    ''' <summary>Opens a report with the system's program for its type.</summary>
    Public Shared Sub viewLastReport(ByVal sFile As String)
        Try
            Process.Start(sFile)
        Catch ex As Exception
            Call tracePribeTec("View Report", "Open Report Error : " & sFile & " : " & ex.Message)
        End Try
    End Sub
End Class
