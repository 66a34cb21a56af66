Imports System.IO
Imports System.Threading.Tasks

''' <summary>
''' The test's end of a linked pseudo-terminal pair made by socat: the program's end is
''' /dev/ttyUSB<n>, so it shows in the port list. The test acts as the meter on this end.
''' </summary>
Class MeterLink
    Implements IDisposable
    Public ReadOnly Port As String
    Private ReadOnly MeterEnd As String
    Private ReadOnly Socat As Process
    Private ReadOnly Link As FileStream

    Sub New(Optional ByVal n As Integer = 7)
        Port = "/dev/ttyUSB" & n
        MeterEnd = Path.Combine(Path.GetTempPath(), "meter" & n)
        RemoveLinks()
        Socat = Process.Start("socat", "pty,raw,echo=0,link=" & Port & " pty,raw,echo=0,link=" & MeterEnd)
        Dim deadline = Date.Now.AddSeconds(5)
        Do Until File.Exists(Port) AndAlso File.Exists(MeterEnd)
            If Date.Now > deadline Then Throw New TimeoutException("socat made no pty pair")
            Threading.Thread.Sleep(20)
        Loop
        Link = New FileStream(MeterEnd, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
    End Sub

    ''' <summary>Connects the window to this link through its own port box and connect button.</summary>
    Sub Connect(ByVal main As Form1)
        main.CbChuanKou.Text = Port
        main.ButChuanKou.PerformClick()
        Assert.True(main.Sp.IsOpen)
    End Sub

    ''' <summary>Sends a frame and, once it waits at the program's end, raises DataReceived as the launcher does.</summary>
    Sub Feed(ByVal main As Form1, ByVal frame As Byte())
        Link.Write(frame, 0, frame.Length)
        Link.Flush()
        Dim deadline = Date.Now.AddSeconds(3)
        Do Until main.Sp.BytesToRead >= frame.Length OrElse Date.Now > deadline
            Threading.Thread.Sleep(10)
        Loop
        Launcher.Launcher.RaiseDataReceived(main.Sp)
    End Sub

    ''' <summary>The next 10-byte command the program wrote.</summary>
    Function Command() As Byte()
        Dim c(9) As Byte
        Dim reading = Task.Run(Sub()
                                   Dim have = 0
                                   Do While have < 10
                                       have += Link.Read(c, have, 10 - have)
                                   Loop
                               End Sub)
        Assert.True(reading.Wait(3000), "no command arrived")
        Return c
    End Function

    Sub Dispose() Implements IDisposable.Dispose
        Link.Dispose()
        Socat.Kill()
        Socat.WaitForExit()
        RemoveLinks()
    End Sub

    ''' <summary>A killed socat leaves its links behind.</summary>
    Private Sub RemoveLinks()
        File.Delete(Port)
        File.Delete(MeterEnd)
    End Sub

    ''' <summary>
    ''' A 36-byte data frame of the given kind; fields come in threes: first byte, byte count and
    ''' the big-endian value.
    ''' </summary>
    Shared Function Frame(ByVal kind As Byte, ParamArray fields As Long()) As Byte()
        Dim f(35) As Byte
        f(0) = &HFF : f(1) = &H55 : f(2) = 1 : f(3) = kind
        For k = 0 To fields.Length - 1 Step 3
            Dim value = fields(k + 2)
            For b = fields(k) + fields(k + 1) - 1 To fields(k) Step -1
                f(b) = CByte(value And &HFF)
                value >>= 8
            Next
        Next
        Return f
    End Function
End Class
