Imports System.Net.Sockets

' The tests share the program's module state (NGApp, Task, Last), so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module TestFiles
    ''' <summary>
    ''' A copy of the example task file in a new temporary folder, changed by settings written as
    ''' "Section/Key=Value", then read by the program's start.
    ''' </summary>
    Friend Function StartOnExample(ParamArray Settings() As String) As String
        Dim sDir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim sFile As String = Path.Combine(sDir, "PribeTec.ini")
        Directory.CreateDirectory(sDir)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PribeTec.ini"), sFile)
        For Each sSetting As String In Settings
            Dim Parts() As String = sSetting.Split({"/"c, "="c}, 3)
            WriteIniFile(sFile, Parts(0), Parts(2), Parts(1))
        Next
        StartForm.startApplication(sFile)
        Return sFile
    End Function

    ''' <summary>The Report Configuration, shown as the start shows it.</summary>
    Friend Function OpenForm() As TaskForm
        Dim Form As New TaskForm
        Form.Show()
        Return Form
    End Function

    Friend Function IniText(ByVal sFile As String) As String
        Return File.ReadAllText(sFile)
    End Function
End Module

''' <summary>Debian's pyftpdlib on a free loopback port, standing in for the PCD's FTP server.</summary>
Friend Class FtpServer
    Implements IDisposable
    Friend ReadOnly Root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Friend ReadOnly Address As String
    Private ReadOnly Server As Process

    Friend Sub New()
        Dim Listener As New TcpListener(Net.IPAddress.Loopback, 0)
        Listener.Start()
        Dim Port As Integer = CType(Listener.LocalEndpoint, Net.IPEndPoint).Port
        Listener.Stop()
        Directory.CreateDirectory(Root)
        Address = "127.0.0.1:" & Port
        Server = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m pyftpdlib -i 127.0.0.1 -p " & Port & " -d " & Root & " -u pcd -P secret -w") With {.UseShellExecute = False, .RedirectStandardError = True})
        Server.BeginErrorReadLine()
        For i As Integer = 1 To 100
            Try
                Using Client As New TcpClient("127.0.0.1", Port)
                End Using
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Kill()
        Server.WaitForExit()
    End Sub
End Class
