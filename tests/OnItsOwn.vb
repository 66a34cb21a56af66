''' <summary>
''' Tests.exe run as its own process by the exit test: it opens the main window, then ends it the
''' way its argument names ("end": the Exit button, "close": closing the window), and prints a
''' line if it still runs after that.
''' </summary>
Module OnItsOwn
    Sub Main(ByVal args As String())
        Dim main = Open()
        If args(0) = "end" Then main.ButEnd.PerformClick() Else main.Close()
        Console.WriteLine("still running")
    End Sub
End Module
