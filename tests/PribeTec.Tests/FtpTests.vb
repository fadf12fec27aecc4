Imports NPOI.SS.UserModel

Public Class FtpTests
    <Fact>
    Public Sub FtpTestListsTheServedFilesAndShowsARefusedLogin()
        ' Disposing the server kills the pyftpdlib process, so the FTP server exists only inside
        ' this block.
        Using Server As New FtpServer
            ' Only the .csv file should be listed by the scan; notes.txt, which is empty, must not
            ' appear.
            File.WriteAllText(Path.Combine(Server.Root, "Boiler_1.csv"), "1;2")
            File.WriteAllText(Path.Combine(Server.Root, "notes.txt"), "")
            StartOnExample("Task1/FTPServer=" & Server.Address)
            Using Form As TaskForm = OpenForm()
                Form.cmdFTPScan.PerformClick()
                Assert.Equal({"Boiler_1.csv"}, Form.lsbFTPStatus.Items.Cast(Of String))
                Assert.StartsWith("FTP Test OK", Form.lblFTPStatus.Text)

                ' The test server only accepts the user pcd with the password secret, so a changed
                ' password must fail the login.
                Form.btnClearFTPTest.PerformClick()
                Form.txbPassword.Text = "wrong"
                Form.cmdFTPScan.PerformClick()
                Assert.Empty(Form.lsbFTPStatus.Items)
                Assert.StartsWith("FTP Test Failed", Form.lblFTPStatus.Text)
                ' 530 is the FTP reply for "not logged in", and it is passed through to the label.
                Assert.Contains("530", Form.lblFTPStatus.Text)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub TestTaskMakesTheWorkbookFromTheServedFileAndRemovesItWhenAsked()
        Using Server As New FtpServer
            File.WriteAllText(Path.Combine(Server.Root, "Energy_7.csv"), "kWh,120" & vbLf & "m3,8")
            ' /bin/touch creates this random path, so the file's existence shows that the
            ' post-task program ran.
            Dim sCalled As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
            StartOnExample("General/SelectedTask=2", "Task2/FTPServer=" & Server.Address, "Task2/PostTaskEnabled=1",
                           "Task2/PostTaskExecutable=/bin/touch", "Task2/PostTaskArguments=" & sCalled)
            Using Form As TaskForm = OpenForm()
                Form.btnTestTask.PerformClick()
                ' The report is numbered 1 and does not keep the source file's 7.
                Assert.Contains("Report : " & Path.Combine("Reports", "Energy_1.xlsx"), Form.lsbFTPStatus.Items.Cast(Of String))
            End Using

            ' After the report is made, the source file is removed from the server.
            Assert.False(File.Exists(Path.Combine(Server.Root, "Energy_7.csv")))
            Using fs As FileStream = File.OpenRead(Path.Combine(NGApp.Directory, "Reports", "Energy_1.xlsx"))
                Dim Sheet As ISheet = WorkbookFactory.Create(fs).GetSheet("Data")
                Assert.Equal("kWh", Sheet.GetRow(0).GetCell(0).StringCellValue) ' Task 2 writes each line into a column
                ' The second line "m3,8" becomes row 1, split at the comma, and the 8 is stored as
                ' a number rather than text.
                Assert.Equal(8, Sheet.GetRow(1).GetCell(1).NumericCellValue)
            End Using
            ReadTaskFromFile(NGApp.StartFile)
            ' Once the report is written, the saved write-out index has moved on to 2.
            Assert.Equal(2, Task(2).WriteOutIndex)
            ' Nothing waits for the post-task process, so the test polls for its marker file for
            ' up to 50 × 100 ms = 5 s.
            For i As Integer = 1 To 50
                If File.Exists(sCalled) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.True(File.Exists(sCalled))
        End Using
    End Sub
End Class
