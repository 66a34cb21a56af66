''' <summary>The main window, made as the program makes it: My.Forms' Form1, shown.</summary>
Module Window
    Function Open() As Form1
        Dim main As Form1 = 电能表测试程序.My.MyProject.Forms.Form1
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>Pumps the window's messages for a while, as its message loop would.</summary>
    Sub Pump(ByVal milliseconds As Integer)
        Dim deadline = Date.Now.AddMilliseconds(milliseconds)
        Do While Date.Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Turns the mouse wheel over a control by one notch, up or down.</summary>
    Sub Wheel(ByVal target As Control, ByVal delta As Integer)
        GetType(Control).GetMethod("OnMouseWheel", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, New Object() {New MouseEventArgs(MouseButtons.None, 0, 0, 0, delta)})
    End Sub

    ''' <summary>Disposes the window without closing it: closing it ends the process.</summary>
    Sub Shut(ByVal main As Form1)
        main.Dispose()
    End Sub
End Module
