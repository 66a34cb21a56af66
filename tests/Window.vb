''' <summary>The main window, made as the program makes it: My.Forms' Form1, shown.</summary>
Module Window
    Function Open() As Form1
        Dim main As Form1 = 电能表测试程序.My.MyProject.Forms.Form1
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>Disposes the window without closing it: closing it ends the process.</summary>
    Sub Shut(ByVal main As Form1)
        main.Dispose()
    End Sub
End Module
