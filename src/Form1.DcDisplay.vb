' Decodes one received DC measurement frame held in Du, shows its readings in the DC panel, stores
' them at index XuHao of the sample history arrays, and redraws the voltage, current and power
' trend curves. Each call handles one frame: the history arrays grow to index XuHao and are
' filled, then XuHao is advanced and Du is cut back to one element, so the sub must run once per
' complete frame. 电压起始, 电流起始 and 功率起始 pick the first history sample drawn on each chart. The
' numeric text of LbDianYa4, LbDianLiu4 and LbGongLv4 sets each chart's vertical scale.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '数组定义

#Region "直流采集显示"
    ''' <summary>
    ''' Switches the form to the DC layout, then decodes the frame and plots it; runs in full on
    ''' every frame, so the layout settings are reapplied each time.
    ''' </summary>
    Private Sub 直流显示()

        '界面控制
        LbJiaoLiu.ForeColor = Color.White
        ' The DC mode label is highlighted red and the AC and USB labels are reset to white.
        LbZhiLiu.ForeColor = Color.Red
        LbUsb.ForeColor = Color.White
        设备类型 = 2 '修改设备类型
        ButShiJianQingLing.Enabled = True
        ButRongLiangQingLing.Enabled = True
        ButQuanBuQingLing.Enabled = True
        '修改按键状态
        ButShiJianQingLing.Visible = False
        ' The time and capacity clear buttons are hidden while the CO2 and energy clear buttons
        ' are shown, and only the DC group box stays visible.
        ButRongLiangQingLing.Visible = False
        ButErYangHuaTanQingLing.Visible = True
        ButDianLiangQingLing.Visible = True
        ButErYangHuaTanQingLing.Enabled = True
        ButDianFeiQingLing.Enabled = True
        GBJiaoLiu.Visible = False
        GBZhiLiu.Visible = True
        GbUsb.Visible = False


        ' Preserve keeps every earlier sample and adds one slot at XuHao; because XuHao rises by
        ' one at the end of the sub, each call appends exactly one entry.
        ReDim Preserve DianYaZhi(XuHao)  '修改电压数组
        ReDim Preserve DianLiuZhi(XuHao)  '修改电流数组
        ReDim Preserve GongLvZhi(XuHao)  '修改功率数组
        ReDim Preserve ShiJian(XuHao) '修改时间数组
        ReDim Preserve ZhiLiuRongLiang(XuHao) '修改容量数组
        ReDim Preserve ZhiLiuDianLiang(XuHao) '修改电量数组
        ReDim Preserve ZhiLiuErYangHuaTan(XuHao) '修改二氧化碳数组
        ' Both language branches decode the same way and differ only in label text. If neither
        ' option is checked, the value slots at XuHao keep their default and are still plotted
        ' below.
        If RbChina.Checked Then
            '直流显示
            LbZhiLiuDianYa.Text = "电      压：" & Format(((Du(4) * 256 * 256) + (Du(5) * 256) + Du(6)) / 10, "0.0") & "V"
            DianYaZhi(XuHao) = ((Du(4) * 256 * 256) + (Du(5) * 256) + Du(6)) / 10

            ' Current uses Du(7..9) divided by 1000: bytes 0, 3, 232 give 1000, so 1.000 A.
            LbZhiLiuDianLiu.Text = "电      流：" & Format(((Du(7) * 256 * 256) + (Du(8) * 256) + Du(9)) / 1000, "0.000") & "A"
            DianLiuZhi(XuHao) = ((Du(7) * 256 * 256) + (Du(8) * 256) + Du(9)) / 1000

            ' Power is the decoded voltage times the decoded current, not a field of the frame:
            ' 123.4 V × 1.000 A gives 123.4 W.
            LbZhiLiuGongLv.Text = "功      率：" & Format((((Du(4) * 256 * 256) + (Du(5) * 256) + Du(6)) / 10) * ((Du(7) * 256 * 256) + (Du(8) * 256) + Du(9)) / 1000, "0.0") & "W"
            GongLvZhi(XuHao) = (((Du(4) * 256 * 256) + (Du(5) * 256) + Du(6)) / 10) * ((Du(7) * 256 * 256) + (Du(8) * 256) + Du(9)) / 1000

            LbZhiLiuLeiJiRongLiang.Text = "累计容量：" & Format(((Du(10) * 256 * 256) + (Du(11) * 256) + Du(12)) / 100, "0.000") & "Ah"
            ' Stores the Format result, so the history holds the capacity already rounded to three
            ' decimals.
            ZhiLiuRongLiang(XuHao) = Format(((Du(10) * 256 * 256) + (Du(11) * 256) + Du(12)) / 100, "0.000")  '容量
            ' Energy spans four bytes, Du(13..16); dividing each term by 100 and summing equals
            ' the 32-bit value divided by 100, so a raw value of 1234 gives 12.34.
            LbZhiLiuLeiJiDianLiang.Text = "累计电量：" & Format(((Du(13) * 256 * 256 * 256) / 100 + (Du(14) * 256 * 256) / 100 + (Du(15) * 256) / 100) + Du(16) / 100, "0.00") & "度"
            ZhiLiuDianLiang(XuHao) = Format((Du(13) * 256 * 256 * 256) / 100 + (Du(14) * 256 * 256) / 100 + (Du(15) * 256) / 100 + Du(16) / 100, "0.00")

            ' CO2 is the energy times 0.997: 12.34 × 0.997 = 12.30298, shown as 12.30.
            LbZhiLiuErYangHuaTan.Text = "二氧化碳：" & Format(Math.Round(((((Du(13) * 256 * 256 * 256) / 100 + (Du(14) * 256 * 256) / 100 + (Du(15) * 256) / 100) + Du(16) / 100)) * 0.997, 2), "0.00") & "Kg"
            ZhiLiuErYangHuaTan(XuHao) = Format((((Du(13) * 256 * 256 * 256) / 100 + (Du(14) * 256 * 256) / 100 + (Du(15) * 256) / 100 + Du(16) / 100)) * 0.997, "0.00") '二氧化碳        

            ' Unit price is Du(17..19) divided by 100: bytes 0, 0, 60 give 0.60.
            LbZhiLiuDianJiaSheZhi.Text = "电价设置：" & Format(((Du(17) * 256 * 256) + (Du(18) * 256) + Du(19)) / 100, "0.00") & "元"
            电价 = ((Du(17) * 256 * 256) + (Du(18) * 256) + Du(19)) / 100

            ' Cost is the price times the accumulated energy: 0.60 × 12.34 = 7.404, shown as 7.40.
            LbZhiLiuLeiJiDianFei.Text = "累计电费：" & Format((((Du(17) * 256 * 256) + (Du(18) * 256) + Du(19)) / 100) * ((Du(13) * 256 * 256 * 256) / 100 + (Du(14) * 256 * 256) / 100 + (Du(15) * 256) / 100 + Du(16) / 100), "0.00") & "元"

            ' Temperature is the two-byte value Du(24..25) in whole degrees, also converted with
            ' C*9/5+32, so 25 gives 77F.
            LbZhiLiuJiNeiWenDu.Text = "机内温度：" & Format((Du(24) * 256) + Du(25), "0.0") & "℃ " & ((((Du(24) * 256) + Du(25)) * 9 / 5) + 32) & "F"
            ' Du(30) is shown as-is and also kept in ZhiLiuBeiGuang.
            LbZhiLiuLiangDu.Text = "背光设置：" & Du(30) & "S"
            ZhiLiuBeiGuang = Du(30) '接收背光设置 
            ZhiLiuDianJia = ((Du(17) * 256 * 256) + (Du(18) * 256) + Du(19)) / 100
        ElseIf RbEnglish.Checked Then
            '直流显示
            LbZhiLiuDianYa.Text = "Voltage：" & Format(((Du(4) * 256 * 256) + (Du(5) * 256) + Du(6)) / 10, "0.0") & "V"
            DianYaZhi(XuHao) = ((Du(4) * 256 * 256) + (Du(5) * 256) + Du(6)) / 10

            LbZhiLiuDianLiu.Text = "Current：" & Format(((Du(7) * 256 * 256) + (Du(8) * 256) + Du(9)) / 1000, "0.000") & "A"
            DianLiuZhi(XuHao) = ((Du(7) * 256 * 256) + (Du(8) * 256) + Du(9)) / 1000

            LbZhiLiuGongLv.Text = "Power：" & Format((((Du(4) * 256 * 256) + (Du(5) * 256) + Du(6)) / 10) * ((Du(7) * 256 * 256) + (Du(8) * 256) + Du(9)) / 1000, "0.0") & "W"
            GongLvZhi(XuHao) = (((Du(4) * 256 * 256) + (Du(5) * 256) + Du(6)) / 10) * ((Du(7) * 256 * 256) + (Du(8) * 256) + Du(9)) / 1000

            LbZhiLiuLeiJiRongLiang.Text = "Capacity：" & Format(((Du(10) * 256 * 256) + (Du(11) * 256) + Du(12)) / 100, "0.000") & "Ah"
            ZhiLiuRongLiang(XuHao) = Format(((Du(10) * 256 * 256) + (Du(11) * 256) + Du(12)) / 100, "0.000")  '容量
            LbZhiLiuLeiJiDianLiang.Text = "Electricity：" & Format(((Du(13) * 256 * 256 * 256) / 100 + (Du(14) * 256 * 256) / 100 + (Du(15) * 256) / 100) + Du(16) / 100, "0.00") & "Kwh"
            ZhiLiuDianLiang(XuHao) = Format((Du(13) * 256 * 256 * 256) / 100 + (Du(14) * 256 * 256) / 100 + (Du(15) * 256) / 100 + Du(16) / 100, "0.00")

            LbZhiLiuErYangHuaTan.Text = "Carbon dioxide：" & Format(Math.Round(((((Du(13) * 256 * 256 * 256) / 100 + (Du(14) * 256 * 256) / 100 + (Du(15) * 256) / 100) + Du(16) / 100)) * 0.997, 2), "0.00") & "Kg"
            ZhiLiuErYangHuaTan(XuHao) = Format((((Du(13) * 256 * 256 * 256) / 100 + (Du(14) * 256 * 256) / 100 + (Du(15) * 256) / 100 + Du(16) / 100)) * 0.997, "0.00") '二氧化碳        

            LbZhiLiuDianJiaSheZhi.Text = "Elec.price Setting：" & Format(((Du(17) * 256 * 256) + (Du(18) * 256) + Du(19)) / 100, "0.00") & "$"
            电价 = ((Du(17) * 256 * 256) + (Du(18) * 256) + Du(19)) / 100

            LbZhiLiuLeiJiDianFei.Text = "Electricty charge：" & Format((((Du(17) * 256 * 256) + (Du(18) * 256) + Du(19)) / 100) * ((Du(13) * 256 * 256 * 256) / 100 + (Du(14) * 256 * 256) / 100 + (Du(15) * 256) / 100 + Du(16) / 100), "0.00") & "元"

            LbZhiLiuJiNeiWenDu.Text = "Internal temperature：" & Format((Du(24) * 256) + Du(25), "0.0") & "℃ " & ((((Du(24) * 256) + Du(25)) * 9 / 5) + 32) & "F"
            LbZhiLiuLiangDu.Text = "BL Seting：" & Du(30) & "S"
            ZhiLiuBeiGuang = Du(30) '接收背光设置 
            ZhiLiuDianJia = ((Du(17) * 256 * 256) + (Du(18) * 256) + Du(19)) / 100
        End If
        '自动计时
        If DianLiuZhi(XuHao) > 0 Then
            是否计时 = True
        ElseIf DianLiuZhi(XuHao) = 0 Then
            是否计时 = False
        End If
        ' Each sample is stamped with the clock time, and these stamps become the chart's
        ' time-axis labels.
        ShiJian(XuHao) = Format(Now(), "HH:mm:ss")

        ' The flag makes 指令允许 run only on the first frame decoded.
        If 初始化 = False Then
            指令允许()
            初始化 = True
        End If
        '开始数据点
        ReDim Preserve DianYa(XuHao) '每发送一次数据界面的数组大小+1
        ' The display-side arrays grow in step with XuHao so they match the length of the history
        ' arrays.
        ReDim Preserve DianLiu(XuHao) '每发送一次数据界面的数组大小+1
        ReDim Preserve GongLv(XuHao) '每发送一次数据界面的数组大小+1

        ' On the very first sample the eighteen time-axis labels are made visible and 电流缩放比例 is
        ' reset.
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

        ' Rebuilt without Preserve on every call: each point array holds the samples from its
        ' start index through XuHao, so it has XuHao minus start plus one points.
        ReDim DianYaXianShi(XuHao - 电压起始)   '定义实际显示的点
        ReDim DianLiuXianShi(XuHao - 电流起始)
        ReDim GongLvXianShi(XuHao - 功率起始)

        DianYaXianShi(0).X = 0 '定义第一个点
        ' The chart is 210 px high, and each quarter of the scale label's value takes 52 px. With
        ' a label of 200, 100 V maps to 210-100*52/50 = 106.
        DianYaXianShi(0).Y = 210 - ((DianYaZhi(电压起始) * 52) / (Val(LbDianYa4.Text) / 4))
        For i = 电压起始 + 1 To XuHao '定义偏差
            ' Points are spread evenly across 300 px, with the last sample at X = 300. The loop is
            ' empty when XuHao equals the start index, so that division never runs.
            DianYaXianShi(i - 电压起始).X = (300 / (XuHao - 电压起始)) * (i - 电压起始)
            DianYaXianShi(i - 电压起始).Y = 210 - ((DianYaZhi(i) * 52) / (Val(LbDianYa4.Text) / 4))
        Next '依次创建数组点
        LbDianYa01.Text = ShiJian(电压起始)
        ' The axis labels take the samples at 2/6 to 5/6 of the span. With start 0 and XuHao 60,
        ' labels 01 to 06 show samples 0, 20, 30, 40, 50 and 60.
        LbDianYa02.Text = ShiJian(电压起始 + Int((XuHao - 电压起始) / 6 * 2))
        LbDianYa03.Text = ShiJian(电压起始 + Int((XuHao - 电压起始) / 6 * 3))
        LbDianYa04.Text = ShiJian(电压起始 + Int((XuHao - 电压起始) / 6 * 4))
        LbDianYa05.Text = ShiJian(电压起始 + Int((XuHao - 电压起始) / 6 * 5))
        LbDianYa06.Text = ShiJian(XuHao)

        DianLiuXianShi(0).X = 0
        ' The current curve uses the same mapping, scaled by LbDianLiu4.
        DianLiuXianShi(0).Y = 210 - ((DianLiuZhi(电流起始) * 52) / (Val(LbDianLiu4.Text) / 4))
        For i = 电流起始 + 1 To XuHao
            DianLiuXianShi(i - 电流起始).X = (300 / (XuHao - 电流起始)) * (i - 电流起始)
            DianLiuXianShi(i - 电流起始).Y = 210 - ((DianLiuZhi(i) * 52) / (Val(LbDianLiu4.Text) / 4))
        Next
        LbDianLiu01.Text = ShiJian(电流起始)
        LbDianLiu02.Text = ShiJian(电流起始 + Int((XuHao - 电流起始) / 6 * 2))
        LbDianLiu03.Text = ShiJian(电流起始 + Int((XuHao - 电流起始) / 6 * 3))
        LbDianLiu04.Text = ShiJian(电流起始 + Int((XuHao - 电流起始) / 6 * 4))
        LbDianLiu05.Text = ShiJian(电流起始 + Int((XuHao - 电流起始) / 6 * 5))
        LbDianLiu06.Text = ShiJian(XuHao)

        GongLvXianShi(0).X = 0
        ' Power above 3000 is divided by 1000 before scaling, so 4500 is plotted as 4.5 against
        ' LbGongLv4.
        If GongLvZhi(功率起始) > 3000 Then
            GongLvXianShi(0).Y = 210 - (((GongLvZhi(功率起始) / 1000) * 52) / (Val(LbGongLv4.Text) / 4))
        Else
            GongLvXianShi(0).Y = 210 - (((GongLvZhi(功率起始)) * 52) / (Val(LbGongLv4.Text) / 4))
        End If
        For i = 功率起始 + 1 To XuHao
            GongLvXianShi(i - 功率起始).X = (300 / (XuHao - 功率起始)) * (i - 功率起始)
            If GongLvZhi(i) > 3000 Then
                GongLvXianShi(i - 功率起始).Y = 210 - (((GongLvZhi(i) / 1000) * 52) / (Val(LbGongLv4.Text) / 4))
            Else
                GongLvXianShi(i - 功率起始).Y = 210 - (((GongLvZhi(i)) * 52) / (Val(LbGongLv4.Text) / 4))
            End If
        Next
        ' The power time labels follow the same spacing, measured from 功率起始.
        LbGongLv01.Text = ShiJian(功率起始)
        LbGongLv02.Text = ShiJian(功率起始 + Int((XuHao - 功率起始) / 6 * 2))
        LbGongLv03.Text = ShiJian(功率起始 + Int((XuHao - 功率起始) / 6 * 3))
        LbGongLv04.Text = ShiJian(功率起始 + Int((XuHao - 功率起始) / 6 * 4))
        LbGongLv05.Text = ShiJian(功率起始 + Int((XuHao - 功率起始) / 6 * 5))
        LbGongLv06.Text = ShiJian(XuHao)

        ' Fresh bitmaps are made for each frame, so every redraw starts from a blank chart.
        BmDianYa = New Bitmap(299, 210)
        BmDianLiu = New Bitmap(299, 210)
        BmGongLv = New Bitmap(299, 210)


        ' Curves are drawn only once XuHao reaches 2, meaning the third sample onward.
        If XuHao > 1 Then
            GDianYa = Graphics.FromImage(BmDianYa)
            GDianYa.DrawCurve(HuaDianYa, DianYaXianShi, 0) '画点
            PicDianYa.Image = BmDianYa
            ' Only the voltage chart gets the extra enlarge step, applied after its image is
            ' assigned.
            If 放大标志 Then 电压曲线放大()
            GDianLiu = Graphics.FromImage(BmDianLiu)
            GDianLiu.DrawCurve(HuaDianLiu, DianLiuXianShi, 0) '画点
            PicDianLiu.Image = BmDianLiu
            GGongLv = Graphics.FromImage(BmGongLv)
            GGongLv.DrawCurve(HuaGongLv, GongLvXianShi, 0) '画点
            PicGongLv.Image = BmGongLv
        End If
        ' Advancing XuHao here makes the next frame append after this sample.
        XuHao += 1
        ' The received bytes are discarded so the next frame fills Du from scratch.
        ReDim Du(0)
    End Sub
#End Region

End Class
