Imports System.IO

Public Class UpdateTests
    Inherits WindowTest

    <Fact>
    Sub UpdateDisconnectsThenUnpacksAndStartsTheUpdater()
        ' Deletes any leftover Tp.exe, so the assembly-name check below can only pass on a file
        ' that the click writes.
        File.Delete("Tp.exe")
        Link.Connect(Main)
        Link.Feed(Main, MeterLink.Frame(1, 4, 3, 2300))
        Main.But升级.PerformClick()
        Assert.Equal("联机", Main.ButChuanKou.Text)
        Assert.False(Main.Sp.IsOpen)
        Assert.False(Main.ButShang.Enabled)
        Assert.Equal("IAP_Demo", Reflection.AssemblyName.GetAssemblyName("Tp.exe").Name)
        Dim updater As Process = Nothing
        Dim deadline = Date.Now.AddSeconds(5)
        ' Polls every 50 ms, for up to five seconds, for any process whose command line names
        ' Tp.exe.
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
            ' The Linux /proc command line separates arguments with NUL characters; a process that
            ' exits before the read raises IOException and yields an empty string.
            Return File.ReadAllText("/proc/" & p.Id & "/cmdline")
        Catch ex As IOException
            Return ""
        End Try
    End Function
End Class
