' Decodes one AC meter reading from the byte buffer Du, shows it on the AC panel and appends it to
' the history arrays indexed by XuHao. It then redraws the voltage, current and power trend charts
' from each chart's start index up to the newest sample. Each call adds exactly one sample: arrays
' grow to XuHao, and at the end XuHao is incremented and Du is cleared for the next frame. The
' first call also runs 指令允许 once, guarded by 初始化.
Imports System.IO.Ports

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub 交流显示()
        ' Red marks the AC tab as the active source, and 设备类型 = 1 records that. Only the all, CO2
        ' and fee reset buttons apply here, so the time and capacity reset buttons are disabled
        ' and hidden.
        LbJiaoLiu.ForeColor = Color.Red
        LbZhiLiu.ForeColor = Color.White
        LbUsb.ForeColor = Color.White

        设备类型 = 1
        ButShiJianQingLing.Enabled = False
        ButRongLiangQingLing.Enabled = False
        ButQuanBuQingLing.Enabled = True
        ButErYangHuaTanQingLing.Visible = True
        ButDianFeiQingLing.Visible = True


        ButShiJianQingLing.Visible = False
        ButRongLiangQingLing.Visible = False

        ButErYangHuaTanQingLing.Enabled = True
        ButDianFeiQingLing.Enabled = True


        ' ReDim Preserve grows each history array by one slot while keeping earlier samples. If
        ' neither language button is checked, the new slot keeps its default value.
        ReDim Preserve DianYaZhi(XuHao)
        ReDim Preserve DianLiuZhi(XuHao)
        ReDim Preserve GongLvZhi(XuHao)
        ReDim Preserve ShiJian(XuHao)
        ReDim Preserve JiaoLiuDianLiang(XuHao)
        ReDim Preserve JiaoLiuErYangHuaTan(XuHao)
        GBJiaoLiu.Visible = True
        GBZhiLiu.Visible = False
        GbUsb.Visible = False

        If RbChina.Checked = True Then
            ' Multi-byte fields are big-endian. For example, bytes 0x00 0x08 0x98 give 2200, and
            ' dividing by 10 gives 220.0 V. Current uses three bytes over 1000, and power uses
            ' three bytes over 10.
            LbDianYa.Text = "电      压：" & Format(((Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10), "0.0") & "V"

            DianYaZhi(XuHao) = ((Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10)

            LbDianLiu.Text = "电      流：" & Format(((Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 1000), "0.000") & "A"


            DianLiuZhi(XuHao) = ((Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 1000)

            LbGongLv.Text = "功      率：" & Format(((Du(10) * 256 * 256 + Du(11) * 256 + Du(12)) / 10), "0.0") & "W"

            GongLvZhi(XuHao) = ((Du(10) * 256 * 256 + Du(11) * 256 + Du(12)) / 10)


            ' Energy is the 32-bit value in Du(13..16) divided by 100, so a raw 12345 reads as
            ' 123.45.
            LbLeiJiDianLiang.Text = "累计电量：" & Format(((Du(13) * 256 * 256 * 256 / 100 + Du(14) * 256 * 256 / 100 + Du(15) * 256 / 100) + Du(16) / 100), "0.00") & "度"

            ' The stored energy value goes through Format, so it is rounded to two decimals.
            JiaoLiuDianLiang(XuHao) = Format(((Du(13) * 256 * 256 * 256 / 100 + Du(14) * 256 * 256 / 100 + Du(15) * 256 / 100 + Du(16) / 100)), "0.00")

            ' Frequency arrives in tenths but is rounded to a whole number before being shown with
            ' "0.0", so 499 displays as 50.0.
            LbJiaoLiuPinLv.Text = "交流频率：" & Format(System.Math.Round(((Du(20) * 256 + Du(21)) / 10), 0), "0.0") & "Hz"
            ' The temperature word is shown unscaled as Celsius and also converted to Fahrenheit,
            ' so 25 becomes 77F.
            LbJiNeiWenDu.Text = "机内温度：" & Format((Du(24) * 256 + Du(25)), "0.0") & "℃ " & (Du(24) * 256 + Du(25)) * 9 / 5 + 32 & "F"
            LbGongLvYinSu.Text = "功率因素：" & Format(((Du(22) * 256 + Du(23)) / 1000), "0.00") & "PF"

            LbDianJiaSheZhi.Text = "电价设置：" & Format(((Du(17) * 256 * 256 + Du(18) * 256 + Du(19)) / 100), "0.00") & "元"
            电价 = (Du(17) * 256 * 256 + Du(18) * 256 + Du(19)) / 100
            ' Charge is price times accumulated energy. For example, 0.50 per unit times 123.45
            ' gives 61.73.
            LbLeiJiDianFei.Text = "累计电费：" & Format(((Du(17) * 256 * 256 + Du(18) * 256 + Du(19)) / 100 * ((Du(13) * 256 * 256 * 256 / 100 + Du(14) * 256 * 256 / 100 + Du(15) * 256 / 100 + Du(16) / 100))), "0.00") & "元"
            ' CO2 is estimated as energy times 0.997, so 100 units gives 99.70 Kg.
            LbErYangHuaTan.Text = "二氧化碳：" & Format(System.Math.Round(((Du(13) * 256 * 256 * 256 / 100 + Du(14) * 256 * 256 / 100 + Du(15) * 256 / 100) + Du(16) / 100) * 0.997, 2), "0.00") & "Kg"

            JiaoLiuErYangHuaTan(XuHao) = Format(((Du(13) * 256 * 256 * 256 / 100 + Du(14) * 256 * 256 / 100 + Du(15) * 256 / 100 + Du(16) / 100) * 0.997), "0.00")

            LbLiangDu.Text = "背光设置：" & Du(30) & "S"
            ' The backlight byte and the price are kept in fields, separate from the labels.
            JiaoLiuBeiGuang = Du(30)
            JiaoLiuDianJia = (Du(17) * 256 * 256 + Du(18) * 256 + Du(19)) / 100
        ElseIf RbEnglish.Checked = True Then
            LbDianYa.Text = "Voltage：" & Format(((Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10), "0.0") & "V"

            DianYaZhi(XuHao) = ((Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10)

            LbDianLiu.Text = "Current：" & Format(((Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 1000), "0.000") & "A"

            DianLiuZhi(XuHao) = ((Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 1000)

            LbGongLv.Text = "Power：" & Format(((Du(10) * 256 * 256 + Du(11) * 256 + Du(12)) / 10), "0.0") & "W"

            GongLvZhi(XuHao) = ((Du(10) * 256 * 256 + Du(11) * 256 + Du(12)) / 10)
            LbLeiJiDianLiang.Text = "Electricity：" & Format(((Du(13) * 256 * 256 * 256 / 100 + Du(14) * 256 * 256 / 100 + Du(15) * 256 / 100) + Du(16) / 100), "0.00") & "KWh"

            JiaoLiuDianLiang(XuHao) = Format(((Du(13) * 256 * 256 * 256 / 100 + Du(14) * 256 * 256 / 100 + Du(15) * 256 / 100 + Du(16) / 100)), "0.00")

            LbJiaoLiuPinLv.Text = "AC freq：" & Format(System.Math.Round(((Du(20) * 256 + Du(21)) / 10), 0), "0.0") & "Hz"
            LbJiNeiWenDu.Text = "Internal temperature：" & Format((Du(24) * 256 + Du(25)), "0.0") & "℃ " & (Du(24) * 256 + Du(25)) * 9 / 5 + 32 & "F"
            LbGongLvYinSu.Text = "Power Factor：" & Format(((Du(22) * 256 + Du(23)) / 1000), "0.00") & "PF"

            LbDianJiaSheZhi.Text = "Elec.price Setting：" & Format(((Du(17) * 256 * 256 + Du(18) * 256 + Du(19)) / 100), "0.00") & "$"
            电价 = (Du(17) * 256 * 256 + Du(18) * 256 + Du(19)) / 100
            LbLeiJiDianFei.Text = "Electricity charge：" & Format(((Du(17) * 256 * 256 + Du(18) * 256 + Du(19)) / 100 * ((Du(13) * 256 * 256 * 256 / 100 + Du(14) * 256 * 256 / 100 + Du(15) * 256 / 100 + Du(16) / 100))), "0.00")
            LbErYangHuaTan.Text = "Carbon dioxide：" & Format(System.Math.Round(((Du(13) * 256 * 256 * 256 / 100 + Du(14) * 256 * 256 / 100 + Du(15) * 256 / 100) + Du(16) / 100) * 0.997, 2), "0.00") & "Kg"

            JiaoLiuErYangHuaTan(XuHao) = Format(((Du(13) * 256 * 256 * 256 / 100 + Du(14) * 256 * 256 / 100 + Du(15) * 256 / 100 + Du(16) / 100) * 0.997), "0.00")

            LbLiangDu.Text = "BL Seting：" & Du(30) & "S"
            JiaoLiuBeiGuang = Du(30)
            JiaoLiuDianJia = (Du(17) * 256 * 256 + Du(18) * 256 + Du(19)) / 100
        End If

        ' Every sample is stamped with the PC clock time. These strings become the time-axis
        ' labels.
        ShiJian(XuHao) = Format(Now, "HH:mm:ss")

        ' 指令允许 runs only on the first frame after 初始化 is cleared.
        If 初始化 = False Then
            指令允许()
            初始化 = True
        End If
        ReDim Preserve DianYa(XuHao)
        ReDim Preserve DianLiu(XuHao)
        ReDim Preserve GongLv(XuHao)
        ' The first sample makes the axis time labels visible and resets the current scaling
        ' factor.
        If XuHao = 0 Then
            LbDianYa01.Visible = True
            LbDianYa02.Visible = True
            LbDianYa03.Visible = True
            LbDianYa04.Visible = True
            LbDianYa05.Visible = True
            LbDianYa06.Visible = True
            LbDianLiu01.Visible = True
            LbDianLiu02.Visible = True
            LbDianLiu03.Visible = True
            LbDianLiu04.Visible = True
            LbDianLiu05.Visible = True
            LbDianLiu06.Visible = True
            LbGongLv01.Visible = True
            LbGongLv02.Visible = True
            LbGongLv03.Visible = True
            LbGongLv04.Visible = True
            LbGongLv05.Visible = True
            LbGongLv06.Visible = True
            电流缩放比例 = 0
        End If

        ' Plain ReDim discards the old plot points. The point arrays are rebuilt from the start
        ' index each call, so they hold XuHao minus start plus one points.
        ReDim DianYaXianShi((XuHao - 电压起始))
        ReDim DianLiuXianShi((XuHao - 电流起始))
        ReDim GongLvXianShi((XuHao - 功率起始))

        DianYaXianShi(0).X = 0
        ' Y scale: the top axis label divided by 4 is the value per 52-pixel gridline, measured
        ' down from y = 210. With a top label of 400, 220 V plots at 210 - 220*52/100 = 95.6.
        DianYaXianShi(0).Y = 210 - DianYaZhi(电压起始) * 52 / (Val(LbDianYa4.Text) / 4)

        ' X spreads samples evenly over 300 pixels. With 10 samples past the start, each step is
        ' 30 px. The loop body does not run when XuHao equals the start index.
        For i = 电压起始 + 1 To XuHao
            DianYaXianShi(i - 电压起始).X = 300 / (XuHao - 电压起始) * (i - 电压起始)
            DianYaXianShi(i - 电压起始).Y = 210 - DianYaZhi(i) * 52 / (Val(LbDianYa4.Text) / 4)
        Next

        LbDianYa01.Text = ShiJian(电压起始)
        ' Intermediate time labels sit at 2/6 through 5/6 of the span, truncated by Int. With a
        ' span of 12, they use offsets 4, 6, 8 and 10.
        LbDianYa02.Text = ShiJian(电压起始 + Int((XuHao - 电压起始) / 6 * 2))
        LbDianYa03.Text = ShiJian(电压起始 + Int((XuHao - 电压起始) / 6 * 3))
        LbDianYa04.Text = ShiJian(电压起始 + Int((XuHao - 电压起始) / 6 * 4))
        LbDianYa05.Text = ShiJian(电压起始 + Int((XuHao - 电压起始) / 6 * 5))
        LbDianYa06.Text = ShiJian(XuHao)

        DianLiuXianShi(0).X = 0
        DianLiuXianShi(0).Y = 210 - DianLiuZhi(电流起始) * 52 / (Val(LbDianLiu4.Text) / 4)

        For i = 电流起始 + 1 To XuHao
            DianLiuXianShi(i - 电流起始).X = 300 / (XuHao - 电流起始) * (i - 电流起始)
            DianLiuXianShi(i - 电流起始).Y = 210 - DianLiuZhi(i) * 52 / (Val(LbDianLiu4.Text) / 4)
        Next

        LbDianLiu01.Text = ShiJian(电流起始)
        LbDianLiu02.Text = ShiJian(电流起始 + Int((XuHao - 电流起始) / 6 * 2))
        LbDianLiu03.Text = ShiJian(电流起始 + Int((XuHao - 电流起始) / 6 * 3))
        LbDianLiu04.Text = ShiJian(电流起始 + Int((XuHao - 电流起始) / 6 * 4))
        LbDianLiu05.Text = ShiJian(电流起始 + Int((XuHao - 电流起始) / 6 * 5))
        LbDianLiu06.Text = ShiJian(XuHao)

        GongLvXianShi(0).X = 0
        ' Power readings above 3000 are divided by 1000 before plotting, so they use the same axis
        ' label in thousands.
        If GongLvZhi(功率起始) > 3000 Then
            GongLvXianShi(0).Y = 210 - (GongLvZhi(功率起始) / 1000 * 52 / (Val(LbGongLv4.Text) / 4))
        Else
            GongLvXianShi(0).Y = 210 - (GongLvZhi(功率起始) * 52 / (Val(LbGongLv4.Text) / 4))
        End If

        For i = 功率起始 + 1 To XuHao
            GongLvXianShi(i - 功率起始).X = 300 / (XuHao - 功率起始) * (i - 功率起始)
            If GongLvZhi(i) > 3000 Then
                GongLvXianShi(i - 功率起始).Y = 210 - (GongLvZhi(i) / 1000 * 52 / (Val(LbGongLv4.Text) / 4))
            Else
                GongLvXianShi(i - 功率起始).Y = 210 - (GongLvZhi(i) * 52 / (Val(LbGongLv4.Text) / 4))
            End If

        Next

        LbGongLv01.Text = ShiJian(功率起始)
        LbGongLv02.Text = ShiJian(功率起始 + Int((XuHao - 功率起始) / 6 * 2))
        LbGongLv03.Text = ShiJian(功率起始 + Int((XuHao - 功率起始) / 6 * 3))
        LbGongLv04.Text = ShiJian(功率起始 + Int((XuHao - 功率起始) / 6 * 4))
        LbGongLv05.Text = ShiJian(功率起始 + Int((XuHao - 功率起始) / 6 * 5))
        LbGongLv06.Text = ShiJian(XuHao)

        ' Fresh 299x210 bitmaps are created every call, replacing the previous chart images.
        BmDianYa = New Bitmap(299, 210)
        BmDianLiu = New Bitmap(299, 210)
        BmGongLv = New Bitmap(299, 210)
        ' The curves are drawn only once XuHao exceeds 1, so each chart has at least two points. A
        ' tension of 0 draws straight segments between the points.
        If XuHao > 1 Then
            GDianYa = Graphics.FromImage(BmDianYa)
            GDianYa.DrawCurve(HuaDianYa, DianYaXianShi, 0.0F)
            PicDianYa.Image = BmDianYa
            ' When zoom is on, the zoomed voltage view is redrawn after the new voltage image is
            ' assigned.
            If 放大标志 Then 电压曲线放大()
            GDianLiu = Graphics.FromImage(BmDianLiu)
            GDianLiu.DrawCurve(HuaDianLiu, DianLiuXianShi, 0.0F)
            PicDianLiu.Image = BmDianLiu
            GGongLv = Graphics.FromImage(BmGongLv)
            GGongLv.DrawCurve(HuaGongLv, GongLvXianShi, 0.0F)
            PicGongLv.Image = BmGongLv
        End If


        ' Advancing XuHao and shrinking Du to one element prepares for the next incoming frame,
        ' whose data lands in the next array slot.
        XuHao = XuHao + 1
        ReDim Du(0)

    End Sub


End Class
