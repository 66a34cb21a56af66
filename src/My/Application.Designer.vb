Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.电能表测试程序.Form1
        End Sub
    End Class
End Namespace
