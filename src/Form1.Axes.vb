' Handles the axis labels of the voltage, current and power curves on the main form. Clicking the
' top power label opens a panel with a numeric box filled in from that label. The panel's confirm
' button, or leaving the power text box, rewrites five tick labels at 0, ¼, ½, ¾ and the full
' value, then hides the panel or box. Power above 3000 is shown in kilowatts, and the group
' caption then contains KW, which the click handler reads back to rescale. Hovering highlights the
' top labels, and a zoom panel redraws the voltage curve stretched into PictureBox1.
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices.Marshal
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "USB" '声明PC机数据传输符
    Public Delegate Sub USB()
#End Region
#Region "测试方案"
    Public Delegate Sub 曲线坐标值()
    Public Delegate Sub 交流()
    Public Delegate Sub 直流()
#End Region
#Region "功率"
#Region "功率曲线"
    Private Sub LbGongLv4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbGongLv4.Click
        ' The click does nothing while ButChuanKou shows "联机" or "Connect", or while the panel is
        ' already open, so a value the user is editing is not reset.
        If ButChuanKou.Text = "联机" Or ButChuanKou.Text = "Connect" Then Exit Sub
        If Gb功率坐标.Visible = True Then Exit Sub
        ' Val takes the leading number of the label. The box is in watts, as its confirm button
        ' reads it, so in kilowatt mode the label is scaled back, e.g. label "6.0" gives 6000. A
        ' value outside the box's Minimum/Maximum makes this assignment throw.
        Nd功率坐标.Value = Val(LbGongLv4.Text) * IIf(InStr(GbGongLv.Text, "KW") > 0, 1000, 1)
        Gb功率坐标.Visible = True
    End Sub
    Private Sub Txt功率_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt功率.LostFocus
        ' An empty entry cancels the edit: the text box is hidden and the top label comes back
        ' unchanged.
        If Txt功率.Text.Trim = "" Then Txt功率.Visible = False : LbGongLv4.Visible = True : Exit Sub
        ' Invalid input shows a message and leaves the text box visible, because each Exit Sub
        ' comes before the lines that hide it.
        If IsNumeric(Txt功率.Text) = False Then MsgBox("参数只能为纯数字") : Exit Sub
        If Val(Txt功率.Text) < 0 Then MsgBox("参数只能为正数") : Exit Sub
        ' Above 3000 the ticks are in kilowatts, e.g. 6000 gives 0.0, 1.5, 3.0, 4.5, 6.0.
        ' Otherwise they are in watts, e.g. 1000 gives 0.0, 250.0, 500.0, 750.0, 1000.0.
        If Val(Txt功率.Text) > 3000 Then
            LbGongLv0.Text = "0.0"
            ' The text is divided directly and relies on implicit string-to-number conversion,
            ' which the IsNumeric check above lets succeed.
            LbGongLv1.Text = Format(Math.Round(Txt功率.Text / 1000 / 4, 1), "0.0")
            LbGongLv2.Text = Format(Math.Round(Txt功率.Text / 1000 / 4 * 2, 1), "0.0")
            LbGongLv3.Text = Format(Math.Round(Txt功率.Text / 1000 / 4 * 3, 1), "0.0")
            LbGongLv4.Text = Format(Val(Txt功率.Text) / 1000, "0.0")
            ' This caption differs from the one the confirm button writes, but both contain KW,
            ' which LbGongLv4_Click tests to rescale the box.
            GbGongLv.Text = "单位:KW"
        Else
            LbGongLv0.Text = "0.0"
            LbGongLv1.Text = Format(Math.Round(Txt功率.Text / 4, 1), "0.0")
            LbGongLv2.Text = Format(Math.Round(Txt功率.Text / 4 * 2, 1), "0.0")
            LbGongLv3.Text = Format(Math.Round(Txt功率.Text / 4 * 3, 1), "0.0")
            LbGongLv4.Text = Format(Val(Txt功率.Text), "0.0")
            GbGongLv.Text = "单位:W"
        End If
        Txt功率.Visible = False
        LbGongLv4.Visible = True
    End Sub
#End Region
#End Region
#Region "电压"
#Region "电压曲线坐标设定"
    Private Sub Txt功率_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt功率.TextChanged
    End Sub
    Private Sub GbDianYa_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GbDianYa.Enter
    End Sub
#End Region
#End Region
#Region "电压"
    Private Sub But电压坐标返回_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But电压坐标返回.Click
        Gb电压坐标.Visible = False
    End Sub
    Private Sub But电压坐标确认_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But电压坐标确认.Click
        If IsNumeric(Nd电压坐标.Value) = False Then MsgBox("参数只能为纯数字") : Exit Sub
        If Val(Nd电压坐标.Value) < 0 Then MsgBox("参数只能为正数") : Exit Sub
        LbDianYa0.Text = "0.0"
        ' Each tick is a quarter step of the box value rounded to one decimal, e.g. 220 gives 0.0,
        ' 55.0, 110.0, 165.0, 220.0. Voltage has no unit switch.
        LbDianYa1.Text = Format(Math.Round(Nd电压坐标.Value / 4, 1), "0.0")
        LbDianYa2.Text = Format(Math.Round(Nd电压坐标.Value / 4 * 2, 1), "0.0")
        LbDianYa3.Text = Format(Math.Round(Nd电压坐标.Value / 4 * 3, 1), "0.0")
        LbDianYa4.Text = Format(Val(Nd电压坐标.Value), "0.0")
        Gb电压坐标.Visible = False
    End Sub
#End Region
#Region "电流"
    Private Sub But电流返回_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But电流返回.Click
        Gb电流坐标.Visible = False
    End Sub
    Private Sub But电流坐标确认_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But电流坐标确认.Click
        If IsNumeric(Nd电流坐标.Value) = False Then MsgBox("参数只能为纯数字") : Exit Sub
        If Val(Nd电流坐标.Value) < 0 Then MsgBox("参数只能为正数") : Exit Sub
        LbDianLiu0.Text = "0.0"
        ' Same quarter steps as voltage, e.g. 10 gives 0.0, 2.5, 5.0, 7.5, 10.0.
        LbDianLiu1.Text = Format(Math.Round(Nd电流坐标.Value / 4, 1), "0.0")
        LbDianLiu2.Text = Format(Math.Round(Nd电流坐标.Value / 4 * 2, 1), "0.0")
        LbDianLiu3.Text = Format(Math.Round(Nd电流坐标.Value / 4 * 3, 1), "0.0")
        LbDianLiu4.Text = Format(Val(Nd电流坐标.Value), "0.0")
        Gb电流坐标.Visible = False
    End Sub
#End Region
#Region "功率"
    Private Sub But功率返回_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But功率返回.Click
        Gb功率坐标.Visible = False
    End Sub
    ''' <summary>
    ''' Despite its name, this handler confirms the power panel. It repeats the LostFocus logic with
    ''' Nd功率坐标 as the source and writes a longer group caption.
    ''' </summary>
    Private Sub But电流确认_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But电流确认.Click
        If IsNumeric(Nd功率坐标.Value) = False Then MsgBox("参数只能为纯数字") : Exit Sub
        If Val(Nd功率坐标.Value) < 0 Then MsgBox("参数只能为正数") : Exit Sub
        ' Same 3000 threshold as the text-box path, so both routes give the same tick labels for
        ' the same value.
        If Val(Nd功率坐标.Value) > 3000 Then
            LbGongLv0.Text = "0.0"
            LbGongLv1.Text = Format(Math.Round(Nd功率坐标.Value / 1000 / 4, 1), "0.0")
            LbGongLv2.Text = Format(Math.Round(Nd功率坐标.Value / 1000 / 4 * 2, 1), "0.0")
            LbGongLv3.Text = Format(Math.Round(Nd功率坐标.Value / 1000 / 4 * 3, 1), "0.0")
            LbGongLv4.Text = Format(Val(Nd功率坐标.Value) / 1000, "0.0")
            GbGongLv.Text = "功率曲线（单位：KW）"
        Else
            LbGongLv0.Text = "0.0"
            LbGongLv1.Text = Format(Math.Round(Nd功率坐标.Value / 4, 1), "0.0")
            LbGongLv2.Text = Format(Math.Round(Nd功率坐标.Value / 4 * 2, 1), "0.0")
            LbGongLv3.Text = Format(Math.Round(Nd功率坐标.Value / 4 * 3, 1), "0.0")
            LbGongLv4.Text = Format(Val(Nd功率坐标.Value), "0.0")
            GbGongLv.Text = "功率曲线（单位：W）"
        End If
        Gb功率坐标.Visible = False
    End Sub
#End Region
#Region "曲线坐标实时值变动渐变特效"
    Private Sub LbDianYa4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbDianYa4.MouseEnter
        ' Hover turns the top tick label white, and leaving restores its resting colour. Both are
        ' skipped under the same button-caption condition as the click.
        If ButChuanKou.Text = "联机" Or ButChuanKou.Text = "Connect" Then Exit Sub
        LbDianYa4.ForeColor = Color.White
    End Sub
    Private Sub LbDianYa4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbDianYa4.MouseLeave
        If ButChuanKou.Text = "联机" Or ButChuanKou.Text = "Connect" Then Exit Sub
        LbDianYa4.ForeColor = Color.LimeGreen
    End Sub
    Private Sub LbDianLiu4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbDianLiu4.MouseEnter
        If ButChuanKou.Text = "联机" Or ButChuanKou.Text = "Connect" Then Exit Sub
        LbDianLiu4.ForeColor = Color.White
    End Sub
    Private Sub LbDianLiu4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbDianLiu4.MouseLeave
        If ButChuanKou.Text = "联机" Or ButChuanKou.Text = "Connect" Then Exit Sub
        LbDianLiu4.ForeColor = Color.MediumTurquoise
    End Sub
    Private Sub LbGongLv4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbGongLv4.MouseEnter
        If ButChuanKou.Text = "联机" Or ButChuanKou.Text = "Connect" Then Exit Sub
        LbGongLv4.ForeColor = Color.White
    End Sub
    Private Sub LbGongLv4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbGongLv4.MouseLeave
        If ButChuanKou.Text = "联机" Or ButChuanKou.Text = "Connect" Then Exit Sub
        LbGongLv4.ForeColor = Color.Gold
    End Sub
#End Region
#Region "曲线数据放大"
    ''' <summary>
    ''' Hides the zoom panel and clears 放大标志 together, so the flag and the panel's visibility stay
    ''' in step.
    ''' </summary>
    Private Sub But放大返回_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But放大返回.Click
        Gb放大.Visible = False
        放大标志 = False
    End Sub
    ''' <summary>
    ''' While the zoom panel is open, each new voltage sample also draws the voltage curve in
    ''' PictureBox1, its 299 × 210 points stretched to the picture's size.
    ''' </summary>
    Private Sub 电压曲线放大()
        ' 电压放大 is resized to the sample array's bound on every call, so both arrays always share
        ' one index range.
        ReDim 电压放大(UBound(DianYaXianShi))
        For i = 0 To UBound(DianYaXianShi)
            电压放大(i).X = DianYaXianShi(i).X * PictureBox1.Width / 299
            电压放大(i).Y = DianYaXianShi(i).Y * PictureBox1.Height / 210
        Next
        Dim Bm As New Bitmap(PictureBox1.Width, PictureBox1.Height)
        ' With tension 0, DrawCurve joins the points with straight segments. A new bitmap on each
        ' call replaces the previous image rather than drawing over it.
        Graphics.FromImage(Bm).DrawCurve(HuaDianYa, 电压放大, 0)
        PictureBox1.Image = Bm
    End Sub
#End Region
End Class
