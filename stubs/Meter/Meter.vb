' Stand-in for the energy meter, for this machine only (see README); the meter is a device and is
' not rebuilt. It opens its end of a socat pseudo-terminal pair and, each second, sends one
' 36-byte data frame of the kind named on its command line (AC, DC or USB), laid out as the
' program's decoders read it, with readings that move a little and totals that add up. It reads
' the program's 10-byte commands, checks the check byte, prints each one and applies those that
' change what it reports: the clears, the backlight (33) and the price (34).
' Usage: mono Meter.exe <pty path> AC|DC|USB
Module Meter
    Private ReadOnly State As New Object
    Private ReadOnly Wobble As New Random()
    Private Kind As Integer
    Private Energy As Double = 12.34  ' kWh for AC and DC, Wh for USB
    Private Capacity As Double = 1.5  ' Ah
    Private Seconds As Integer
    Private Price As Integer = 50     ' hundredths
    Private Backlight As Integer = 30 ' 0..60

    Sub Main(ByVal args As String())
        Kind = Array.IndexOf(New String() {"AC", "DC", "USB"}, args(1).ToUpperInvariant()) + 1
        If Kind = 0 Then Console.Error.WriteLine("kind must be AC, DC or USB") : Environment.Exit(2)
        Dim link As New FileStream(args(0), FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
        Dim commands As New Thread(Sub() ReadCommands(New FileStream(args(0), FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)))
        commands.IsBackground = True
        commands.Start()
        Console.WriteLine("meter stand-in: " & args(1) & " frames on " & args(0))
        Do
            Dim frame As Byte()
            SyncLock State
                frame = NextFrame()
            End SyncLock
            link.Write(frame, 0, frame.Length)
            link.Flush()
            Thread.Sleep(1000)
        Loop
    End Sub

    Private Sub Put(ByVal frame As Byte(), ByVal first As Integer, ByVal count As Integer, ByVal value As Long)
        For i = first + count - 1 To first Step -1
            frame(i) = CByte(value And &HFF)
            value >>= 8
        Next
    End Sub

    ''' <summary>One second of readings: the totals grow by what flowed in that second.</summary>
    Private Function NextFrame() As Byte()
        Dim f(35) As Byte
        f(0) = &HFF : f(1) = &H55 : f(2) = 1 : f(3) = CByte(Kind)
        Dim volts, amps As Double
        Seconds += 1
        Select Case Kind
            Case 1
                volts = 230 + Wobble.NextDouble() * 4 - 2
                amps = 5 + Wobble.NextDouble() * 0.4 - 0.2
                Dim watts = volts * amps * 0.95
                Energy += watts / 3600 / 1000
                Put(f, 4, 3, Math.Round(volts * 10)) : Put(f, 7, 3, Math.Round(amps * 1000))
                Put(f, 10, 3, Math.Round(watts * 10)) : Put(f, 20, 2, 500) : Put(f, 22, 2, 950)
            Case 2
                volts = 48 + Wobble.NextDouble() - 0.5
                amps = 8 + Wobble.NextDouble() * 0.4 - 0.2
                Energy += volts * amps / 3600 / 1000
                Capacity += amps / 3600
                Put(f, 4, 3, Math.Round(volts * 10)) : Put(f, 7, 3, Math.Round(amps * 1000))
                Put(f, 10, 3, Math.Round(Capacity * 100))
                Put(f, 26, 2, Seconds \ 3600) : f(28) = CByte(Seconds \ 60 Mod 60) : f(29) = CByte(Seconds Mod 60)
            Case 3
                volts = 5 + Wobble.NextDouble() * 0.1 - 0.05
                amps = 2 + Wobble.NextDouble() * 0.1 - 0.05
                Energy += volts * amps / 3600
                Capacity += amps / 3600
                Put(f, 4, 3, Math.Round(volts * 100)) : Put(f, 7, 3, Math.Round(amps * 100))
                Put(f, 10, 3, Math.Round(Capacity * 1000))
                Put(f, 17, 2, 270) : Put(f, 19, 2, 250) : Put(f, 21, 2, 25)
                Put(f, 23, 2, Seconds \ 3600) : f(25) = CByte(Seconds \ 60 Mod 60) : f(26) = CByte(Seconds Mod 60)
                f(27) = CByte(Backlight)
        End Select
        Put(f, 13, 4, Math.Round(Energy * 100))
        If Kind <> 3 Then Put(f, 17, 3, Price) : Put(f, 24, 2, 25) : f(30) = CByte(Backlight)
        Return f
    End Function

    Private Sub ReadCommands(ByVal link As Stream)
        Dim c(9) As Byte
        Dim have = 0
        Do
            Dim b = link.ReadByte()
            If b < 0 Then Return
            ' A frame starts with FF 55; anything else before that is skipped.
            If (have = 0 AndAlso b <> &HFF) OrElse (have = 1 AndAlso b <> &H55) Then have = 0 : Continue Do
            c(have) = CByte(b)
            have += 1
            If have < 10 Then Continue Do
            have = 0
            Dim check = ((CInt(c(2)) + c(3) + c(4) + c(6) + c(7) + c(8)) Mod 256) Xor &H44
            Console.WriteLine("command {0} kind {1} data {2} {3} {4} check {5}", c(4), c(3), c(6), c(7), c(8), If(check = c(9), "ok", "BAD"))
            If check = c(9) Then
                SyncLock State
                    Apply(c)
                End SyncLock
            End If
        Loop
    End Sub

    Private Sub Apply(ByVal c As Byte())
        Select Case c(4)
            Case 1 : Energy = 0
            Case 2 : Capacity = 0
            Case 3 : Seconds = 0
            Case 5 : Energy = 0 : Capacity = 0 : Seconds = 0
            Case 33 : Backlight = Math.Min(CInt(c(8)), 60)
            Case 34 : Price = Math.Min(c(6) * 65536 + c(7) * 256 + c(8), 999999)
        End Select
    End Sub
End Module
