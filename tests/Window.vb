Imports System.Reflection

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

    ''' <summary>Raises one of a control's events, such as a click on a label, through its On... method.</summary>
    Sub Raise(ByVal target As Control, ByVal onEvent As String, ByVal args As EventArgs)
        GetType(Control).GetMethod(onEvent, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {args})
    End Sub

    ''' <summary>
    ''' Moves the mouse onto a control and turns the wheel one notch up or down. As on this machine,
    ''' the wheel goes to the focused control.
    ''' </summary>
    Sub Wheel(ByVal target As Control, ByVal delta As Integer)
        Raise(target, "OnMouseEnter", EventArgs.Empty)
        Raise(Focused(target.FindForm()), "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, delta))
    End Sub

    Private Function Focused(ByVal parent As Control) As Control
        If parent.Focused Then Return parent
        For Each child As Control In parent.Controls
            Dim found = Focused(child)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>Runs an action that shows a modal message box, closes the box and returns its text.</summary>
    Function Answer(ByVal action As Action) As String
        Dim shown As String = Nothing
        Dim watch As New Timer With {.Interval = 100}
        AddHandler watch.Tick, Sub()
                                   For Each box In Application.OpenForms.Cast(Of Form)().ToList()
                                       Dim text = box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                                       If text IsNot Nothing Then shown = text.GetValue(box) : watch.Stop() : box.Close()
                                   Next
                               End Sub
        watch.Start()
        action()
        watch.Dispose()
        Return shown
    End Function
End Module

''' <summary>
''' Each test gets a meter link, then the main window, so the window's port list holds the link.
''' Both are gone after the test; the window is disposed, not closed: closing it ends the process.
''' </summary>
Public MustInherit Class WindowTest
    Implements IDisposable
    Friend ReadOnly Link As New MeterLink()
    Friend ReadOnly Main As Form1 = Open()

    Sub Dispose() Implements IDisposable.Dispose
        Main.Dispose()
        Link.Dispose()
    End Sub
End Class
