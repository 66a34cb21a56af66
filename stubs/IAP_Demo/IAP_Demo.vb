' Stand-in for IAP_Demo.exe, the meter maker's firmware updater, which cannot be had (see README).
' The program carries it as an embedded resource, unpacks it as Tp.exe and starts it. This
' stand-in only shows that it is running and in which folder; it does nothing to any device.
Module IAP_Demo
    Sub Main()
        Dim running = "Firmware updater stand-in (IAP_Demo) running in " & AppDomain.CurrentDomain.BaseDirectory
        Console.WriteLine(running)
        MsgBox(running, MsgBoxStyle.Information, "IAP_Demo")
    End Sub
End Module
