Imports System.IO

Public Class UpdateTests
    <Fact>
    Sub UpdateDisconnectsThenUnpacksAndStartsTheUpdater()
        File.Delete("Tp.exe")
        Dim main = Open()
        Using link As New MeterLink()
            link.Connect(main)
            link.Feed(main, MeterLink.Frame(1, 4, 3, 2300))
            main.But升级.PerformClick()
            Assert.Equal("联机", main.ButChuanKou.Text)
            Assert.False(main.Sp.IsOpen)
            Assert.False(main.ButShang.Enabled)
        End Using
        Shut(main)
        Assert.Equal("IAP_Demo", Reflection.AssemblyName.GetAssemblyName("Tp.exe").Name)
        Dim updater As Process = Nothing
        Dim deadline = Date.Now.AddSeconds(5)
        Do While updater Is Nothing AndAlso Date.Now < deadline
            updater = Process.GetProcesses().FirstOrDefault(Function(p) CommandLine(p).Contains("Tp.exe"))
            Threading.Thread.Sleep(50)
        Loop
        Assert.NotNull(updater)
        updater.Kill()
        File.Delete("Tp.exe")
    End Sub

    Private Shared Function CommandLine(ByVal p As Process) As String
        Try
            Return File.ReadAllText("/proc/" & p.Id & "/cmdline")
        Catch ex As IOException
            Return ""
        End Try
    End Function
End Class
