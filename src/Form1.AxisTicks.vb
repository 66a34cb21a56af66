' Rewrites the tick labels of three plot axes (the LbDianYa, LbDianLiu and LbGongLv groups) and
' the GbGongLv caption to match the scale code in Du(3); each axis gets five labels spaced in
' equal quarter steps from 0 up to its top value.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only codes &amp;H1 to &amp;H3 are handled, so any other Du(3) value leaves the earlier
    ''' labels in place.
    ''' </summary>
    Public Sub 坐标值刷新()
        Select Case Du(3)
            ' The top values are 300, 10 and 3000, so the steps are 75, 2.5 and 750.
            Case &H1
                LbDianYa0.Text = "0.0"
                LbDianYa1.Text = "75.0"
                LbDianYa2.Text = "150.0"
                LbDianYa3.Text = "225.0"
                LbDianYa4.Text = "300.0"
                LbDianLiu0.Text = "0.0"
                LbDianLiu1.Text = "2.5"
                LbDianLiu2.Text = "5.0"
                LbDianLiu3.Text = "7.5"
                LbDianLiu4.Text = "10.0"
                LbGongLv0.Text = "0.0"
                LbGongLv1.Text = "750.0"
                LbGongLv2.Text = "1500.0"
                LbGongLv3.Text = "2250.0"
                LbGongLv4.Text = "3000.0"
                GbGongLv.Text = "功率曲线（单位：W）"
            ' This writes exactly the same labels as &H1, so a change to one scale must be copied
            ' to the other.
            Case &H2
                LbDianYa0.Text = "0.0"
                LbDianYa1.Text = "75.0"
                LbDianYa2.Text = "150.0"
                LbDianYa3.Text = "225.0"
                LbDianYa4.Text = "300.0"
                LbDianLiu0.Text = "0.0"
                LbDianLiu1.Text = "2.5"
                LbDianLiu2.Text = "5.0"
                LbDianLiu3.Text = "7.5"
                LbDianLiu4.Text = "10.0"
                LbGongLv0.Text = "0.0"
                LbGongLv1.Text = "750.0"
                LbGongLv2.Text = "1500.0"
                LbGongLv3.Text = "2250.0"
                LbGongLv4.Text = "3000.0"
                GbGongLv.Text = "功率曲线（单位：W）"
            ' The current axis tops out at 5.1, so its quarter steps 1.275, 2.55 and 3.825 are
            ' shown rounded to one decimal as 1.3, 2.6 and 3.8.
            Case &H3
                LbDianYa0.Text = "0.0"
                LbDianYa1.Text = "7.5"
                LbDianYa2.Text = "15.0"
                LbDianYa3.Text = "22.5"
                LbDianYa4.Text = "30.0"
                LbDianLiu0.Text = "0.0"
                LbDianLiu1.Text = "1.3"
                LbDianLiu2.Text = "2.6"
                LbDianLiu3.Text = "3.8"
                LbDianLiu4.Text = "5.1"
                LbGongLv0.Text = "0.0"
                LbGongLv1.Text = "37.5"
                LbGongLv2.Text = "75.0"
                LbGongLv3.Text = "112.5"
                LbGongLv4.Text = "150.0"
                GbGongLv.Text = "功率曲线（单位：W）"
        End Select
    End Sub

End Class
