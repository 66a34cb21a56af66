' Decodes fixed-size measurement frames that arrive on the serial port and shows USB meter
' readings as labels and as three scrolling curves (voltage, current, power). Sp_DataReceived
' fills the shared byte buffer Du on the port's thread, checks the frame length and byte 3, then
' uses Invoke to run the matching display routine on the UI thread. USB显示 decodes Du, appends one
' sample to the history arrays at index XuHao, redraws the curves from each curve's start index,
' then advances XuHao and empties Du. The curves' vertical scale comes from the top axis labels,
' which 曲线调整 sets from a sample's magnitude. 中文 swaps the captions to Chinese while keeping the
' connection-state caption and the power unit.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the UI thread through Invoke when a 36-byte frame has 3 in byte 3, and relies on Du
    ''' still holding that frame.
    ''' </summary>
    Private Sub USB显示()
        LbJiaoLiu.ForeColor = Color.White
        LbZhiLiu.ForeColor = Color.White
        LbUsb.ForeColor = Color.Red
        设备类型 = 3
        ButShiJianQingLing.Enabled = True
        ButRongLiangQingLing.Enabled = True
        ButQuanBuQingLing.Enabled = True
        ButDianLiangQingLing.Visible = True
        ButRongLiangQingLing.Visible = True
        ButShiJianQingLing.Visible = True

        ButErYangHuaTanQingLing.Enabled = False
        ButErYangHuaTanQingLing.Visible = False
        ButDianFeiQingLing.Enabled = False
        ButDianFeiQingLing.Visible = False

        '定义曲线
        ReDim Preserve DianYaZhi(XuHao)
        ReDim Preserve DianLiuZhi(XuHao)
        ReDim Preserve GongLvZhi(XuHao)
        ReDim Preserve ShiJian(XuHao)
        ReDim Preserve DJia(XuHao)
        ReDim Preserve DJian(XuHao)

        GBJiaoLiu.Visible = False
        GBZhiLiu.Visible = False
        GbUsb.Visible = True
        If RbChina.Checked Then
            ' Voltage is a 24-bit big-endian value from bytes 4–6 in hundredths of a volt, e.g.
            ' 0x00,0x04,0xD2 → 1234 → "12.340V".
            LbUSBDianYa.Text = "电      压：" & Format((Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 100, "0.000") & "V"
            DianYaZhi(XuHao) = (Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 100
            ' Current uses the same 24-bit hundredths encoding, from bytes 7–9.
            LbUSBDianLiu.Text = "电      流：" & Format((Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 100, "0.000") & "A"
            DianLiuZhi(XuHao) = (Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 100
            ' (raw V / 10 × raw I) / 1000 equals volts × amps, e.g. raw 1234 and 200 → 123.4 × 200
            ' / 1000 = 24.68 W, the same as 12.34 V × 2.00 A.
            LbUSBGongLv.Text = "功      率：" & Format(((Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10 * (Du(7) * 256 * 256 + Du(8) * 256 + Du(9))) / 1000, "0.0") & "W"
            GongLvZhi(XuHao) = ((Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10 * (Du(7) * 256 * 256 + Du(8) * 256 + Du(9))) / 1000
            ' Capacity is 24 bits from bytes 10–12 in thousandths of an Ah, and energy is 32 bits
            ' from bytes 13–16 in hundredths of a Wh.
            LbUSBLeiJiRongLiang.Text = "累计容量：" & Format((Du(10) * 256 * 256 + Du(11) * 256 + Du(12)) / 1000, "0.000") & "Ah"
            LbUSBLeiJiDianLiang.Text = "累计电量：" & Format(((Du(13) * 256 * 256 * 256) / 100 + (Du(14) * 256 * 256) / 100 + (Du(15) * 256) / 100 + Du(16) / 100), "0.00") & "Wh"
            ' D+ comes from bytes 17–18 and D- from bytes 19–20, each a 16-bit value in hundredths
            ' of a volt.
            LbUSBDJian.Text = "USB_D-：" & Format((Du(19) * 256 + Du(20)) / 100, "0.00") & "V"
            LbUSBDJia.Text = "USB_D+：" & Format((Du(17) * 256 + Du(18)) / 100, "0.00") & "V"
            DJia(XuHao) = (Du(17) * 256 + Du(18)) / 100
            DJian(XuHao) = (Du(19) * 256 + Du(20)) / 100
            ' The first timer field is 16 bits from bytes 23–24, followed by bytes 25 and 26; each
            ' is padded to at least two digits.
            LbUSBJiShi.Text = "计      时：" & Format(Du(23) * 256 + Du(24), "00") & "：" & Format(Du(25), "00") & "：" & Format(Du(26), "00")
            ' Byte pair 21–22 is shown as Celsius and converted with ×9/5+32, e.g. 25 → 77F.
            LbUSBJiNeiWenDu.Text = "机内温度：" & Format(Du(21) * 256 + Du(22), "0.0") & "℃ " & (Du(21) * 256 + Du(22)) * 9 / 5 + 32 & "F"
            LbUsbLiangDu.Text = "背光设置：" & Du(27) & "S"
            UsbBeiGuang = Du(27)
        ElseIf RbEnglish.Checked Then
            ' Same decoding as the Chinese branch with English captions; if neither language
            ' button is checked, no readings are written for this index.
            LbUSBDianYa.Text = "Voltage：" & Format((Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 100, "0.000") & "V"
            DianYaZhi(XuHao) = (Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 100
            LbUSBDianLiu.Text = "Current：" & Format((Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 100, "0.000") & "A"
            DianLiuZhi(XuHao) = (Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 100
            LbUSBGongLv.Text = "Power：" & Format(((Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10 * (Du(7) * 256 * 256 + Du(8) * 256 + Du(9))) / 1000, "0.0") & "W"
            GongLvZhi(XuHao) = ((Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10 * (Du(7) * 256 * 256 + Du(8) * 256 + Du(9))) / 1000
            LbUSBLeiJiRongLiang.Text = "Capacity：" & Format((Du(10) * 256 * 256 + Du(11) * 256 + Du(12)) / 1000, "0.000") & "Ah"
            LbUSBLeiJiDianLiang.Text = "Electricity：" & Format(((Du(13) * 256 * 256 * 256) / 100 + (Du(14) * 256 * 256) / 100 + (Du(15) * 256) / 100 + Du(16) / 100), "0.00") & "Wh"
            LbUSBDJian.Text = "USB_D-：" & Format((Du(19) * 256 + Du(20)) / 100, "0.00") & "V"
            LbUSBDJia.Text = "USB_D+：" & Format((Du(17) * 256 + Du(18)) / 100, "0.00") & "V"
            DJia(XuHao) = (Du(17) * 256 + Du(18)) / 100
            DJian(XuHao) = (Du(19) * 256 + Du(20)) / 100
            LbUSBJiShi.Text = "Time：" & Format(Du(23) * 256 + Du(24), "00") & "：" & Format(Du(25), "00") & "：" & Format(Du(26), "00")
            LbUSBJiNeiWenDu.Text = "Internal temperature：" & Format(Du(21) * 256 + Du(22), "0.0") & "℃ " & (Du(21) * 256 + Du(22)) * 9 / 5 + 32 & "F"
            LbUsbLiangDu.Text = "BL Seting：" & Du(27) & "S"
            UsbBeiGuang = Du(27)
        End If
        ' Each sample's wall-clock time is kept so it can label the time axis.
        ShiJian(XuHao) = Format(Now, "HH:mm:ss")
        ' 指令允许 runs only once, on the first frame handled here, because 初始化 stays True afterwards.
        If 初始化 = False Then 指令允许() : 初始化 = True

        '定义曲线
        ReDim Preserve DianYa(XuHao)
        ReDim Preserve DianLiu(XuHao)
        ReDim Preserve GongLv(XuHao)
        ' The time-axis labels become visible on the first sample only.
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
        End If
        ' Without Preserve these point arrays are rebuilt every frame, holding one point per
        ' sample from the curve's start index up to XuHao.
        ReDim DianYaXianShi(XuHao - 电压起始)  '电压曲线
        ReDim DianLiuXianShi(XuHao - 电流起始)  '电流曲线
        ReDim GongLvXianShi(XuHao - 功率起始)   '功率曲线
        DianYaXianShi(0).X = 0
        ' 210 px is the bottom, and each quarter of the full scale (the top axis label) spans 52
        ' px; with a 30 V scale, 15 V gives 15 × 52 / 7.5 = 104, so y = 106.
        DianYaXianShi(0).Y = 210 - DianYaZhi(电压起始) * 52 / (Val(LbDianYa4.Text) / 4)
        For i = 电压起始 + 1 To XuHao
            ' Samples spread evenly over 300 px, e.g. with start 0 and XuHao 6, sample 3 lands at
            ' x = 150. The loop is skipped when XuHao equals the start, so this division is not
            ' reached then.
            DianYaXianShi(i - 电压起始).X = 300 / (XuHao - 电压起始) * (i - 电压起始)
            DianYaXianShi(i - 电压起始).Y = 210 - DianYaZhi(i) * 52 / (Val(LbDianYa4.Text) / 4)
        Next
        LbDianYa01.Text = ShiJian(电压起始)
        ' The inner labels show times at 2/6 through 5/6 of the span, truncated by Int, e.g. a
        ' span of 12 gives offsets 4, 6, 8, 10.
        LbDianYa02.Text = ShiJian(电压起始 + Int((XuHao - 电压起始) / 6 * 2))
        LbDianYa03.Text = ShiJian(电压起始 + Int(((XuHao - 电压起始) / 6) * 3))
        LbDianYa04.Text = ShiJian(电压起始 + Int(((XuHao - 电压起始) / 6) * 4))
        LbDianYa05.Text = ShiJian(电压起始 + Int(((XuHao - 电压起始) / 6) * 5))
        LbDianYa06.Text = ShiJian(XuHao)
        DianLiuXianShi(0).X = 0
        DianLiuXianShi(0).Y = 210 - DianLiuZhi(电流起始) * 52 / (Val(LbDianLiu4.Text) / 4)
        For i = 电流起始 + 1 To XuHao
            DianLiuXianShi(i - 电流起始).X = 300 / (XuHao - 电流起始) * (i - 电流起始)
            DianLiuXianShi(i - 电流起始).Y = 210 - DianLiuZhi(i) * 52 / (Val(LbDianLiu4.Text) / 4)
        Next
        LbDianLiu01.Text = ShiJian(电流起始)
        LbDianLiu02.Text = ShiJian(电流起始 + Int((XuHao - 电流起始) / 6 * 2))
        LbDianLiu03.Text = ShiJian(电流起始 + Int(((XuHao - 电流起始) / 6) * 3))
        LbDianLiu04.Text = ShiJian(电流起始 + Int(((XuHao - 电流起始) / 6) * 4))
        LbDianLiu05.Text = ShiJian(电流起始 + Int(((XuHao - 电流起始) / 6) * 5))
        LbDianLiu06.Text = ShiJian(XuHao)
        GongLvXianShi(0).X = 0
        ' Values above 3000 are plotted in thousands, matching the kW axis that 曲线调整 chooses above
        ' 3000 W; e.g. 4500 plots as 4.5 on a 30 scale.
        If GongLvZhi(功率起始) > 3000 Then
            GongLvXianShi(0).Y = 210 - GongLvZhi(功率起始) / 1000 * 52 / (Val(LbGongLv4.Text) / 4)
        Else
            GongLvXianShi(0).Y = 210 - GongLvZhi(功率起始) * 52 / (Val(LbGongLv4.Text) / 4)
        End If
        For i = 功率起始 + 1 To XuHao
            GongLvXianShi(i - 功率起始).X = 300 / (XuHao - 功率起始) * (i - 功率起始)
            If GongLvZhi(i) > 3000 Then
                GongLvXianShi(i - 功率起始).Y = 210 - GongLvZhi(i) / 1000 * 52 / (Val(LbGongLv4.Text) / 4)
            Else
                GongLvXianShi(i - 功率起始).Y = 210 - GongLvZhi(i) * 52 / (Val(LbGongLv4.Text) / 4)
            End If
        Next
        LbGongLv01.Text = ShiJian(功率起始)
        LbGongLv02.Text = ShiJian(功率起始 + Int((XuHao - 功率起始) / 6 * 2))
        LbGongLv03.Text = ShiJian(功率起始 + Int(((XuHao - 功率起始) / 6) * 3))
        LbGongLv04.Text = ShiJian(功率起始 + Int(((XuHao - 功率起始) / 6) * 4))
        LbGongLv05.Text = ShiJian(功率起始 + Int(((XuHao - 功率起始) / 6) * 5))
        LbGongLv06.Text = ShiJian(XuHao)
        ' Fresh bitmaps are created every frame, so each picture shows only the current curve.
        BmDianYa = New Bitmap(299, 210)
        BmDianLiu = New Bitmap(299, 210)
        BmGongLv = New Bitmap(299, 210)
        ' Curves are drawn only once more than two samples exist, counting from index 0.
        If XuHao > 1 Then
            '绘制曲线
            GDianYa = Graphics.FromImage(BmDianYa)
            ' A tension of 0 joins the points with straight segments.
            GDianYa.DrawCurve(HuaDianYa, DianYaXianShi, 0)
            PicDianYa.Image = BmDianYa
            If 放大标志 Then 电压曲线放大()

            GDianLiu = Graphics.FromImage(BmDianLiu)
            GDianLiu.DrawCurve(HuaDianLiu, DianLiuXianShi, 0)
            PicDianLiu.Image = BmDianLiu

            GGongLv = Graphics.FromImage(BmGongLv)
            GGongLv.DrawCurve(HuaGongLv, GongLvXianShi, 0)
            PicGongLv.Image = BmGongLv
        End If
        ' XuHao advances after drawing so the next frame fills a new slot, and Du shrinks to one
        ' element so this frame is not decoded again.
        XuHao += 1
        ReDim Du(0)
    End Sub
    ''' <summary>
    ''' Picks the smallest fixed axis range that contains the sample at 序号 for each curve and writes
    ''' its tick labels. The top label is the full scale that USB显示 reads back, and values beyond
    ''' the last range leave the labels unchanged. Each unit value is 1560 / (7.5 × full scale),
    ''' e.g. 1560/225 for 30.
    ''' </summary>
    Public Sub 曲线调整(ByVal 序号 As Long)
        If (DianYaZhi(序号) <= 30) Then
            LbDianYa0.Text = "0.0"
            LbDianYa1.Text = "7.50"
            LbDianYa2.Text = "15.0"
            LbDianYa3.Text = "22.5"
            LbDianYa4.Text = "30.0"
            电压曲线单位 = 1560 / 225
        ElseIf (DianYaZhi(序号) <= 100) Then
            LbDianYa0.Text = "0.0"
            LbDianYa1.Text = "25.0"
            LbDianYa2.Text = "50.0"
            LbDianYa3.Text = "75.0"
            LbDianYa4.Text = "100.0"
            电压曲线单位 = 1560 / 750.0
        ElseIf (DianYaZhi(序号) <= 300) Then
            LbDianYa0.Text = "0.0"
            LbDianYa1.Text = "75.0"
            LbDianYa2.Text = "150.0"
            LbDianYa3.Text = "225.0"
            LbDianYa4.Text = "300.0"
            电压曲线单位 = 1560 / 2250.0
        ElseIf (DianYaZhi(序号) <= 600) Then
            LbDianYa0.Text = "0.0"
            LbDianYa1.Text = "150.0"
            LbDianYa2.Text = "300.0"
            LbDianYa3.Text = "450.0"
            LbDianYa4.Text = "600.0"
            电压曲线单位 = 1560 / 4500.0
        ElseIf (DianYaZhi(序号) <= 1000) Then
            LbDianYa0.Text = "0.0"
            LbDianYa1.Text = "250.0"
            LbDianYa2.Text = "500.0"
            LbDianYa3.Text = "750.0"
            LbDianYa4.Text = "1000.0"
            电压曲线单位 = 1560 / 7500.0
        End If
        ' In the 5 A range the quarter ticks 1.25 and 3.75 are shown rounded to one decimal.
        If (DianLiuZhi(序号) <= 5) Then
            LbDianLiu0.Text = "0.0"
            LbDianLiu1.Text = "1.3"
            LbDianLiu2.Text = "2.5"
            LbDianLiu3.Text = "3.8"
            LbDianLiu4.Text = "5.0"
            电流曲线单位 = 1560 / 39
        ElseIf (DianLiuZhi(序号) <= 30) Then
            LbDianLiu0.Text = "0.0"
            LbDianLiu1.Text = "7.5"
            LbDianLiu2.Text = "15.0"
            LbDianLiu3.Text = "22.5"
            LbDianLiu4.Text = "30.0"
            电流曲线单位 = 1560 / 225
        ElseIf (DianLiuZhi(序号) <= 100) Then
            LbDianLiu0.Text = "0.0"
            LbDianLiu1.Text = "25.0"
            LbDianLiu2.Text = "50.0"
            LbDianLiu3.Text = "75.0"
            LbDianLiu4.Text = "100.0"
            电流曲线单位 = 1560 / 750.0
        ElseIf (DianLiuZhi(序号) <= 300) Then
            LbDianLiu0.Text = "0.0"
            LbDianLiu1.Text = "75.0"
            LbDianLiu2.Text = "150.0"
            LbDianLiu3.Text = "225.0"
            LbDianLiu4.Text = "300.0"
            电流曲线单位 = 1560 / 2250.0
        ElseIf (DianLiuZhi(序号) <= 1000) Then
            LbDianLiu0.Text = "0.0"
            LbDianLiu1.Text = "250.0"
            LbDianLiu2.Text = "500.0"
            LbDianLiu3.Text = "750.0"
            LbDianLiu4.Text = "1000.0"
            电流曲线单位 = 1560 / 7500.0
        End If
        ' Above 3000 W the axis switches to kW and the group title says so, which 中文 later keeps.
        ' These branches write 电流曲线单位, replacing the value the current ranges stored above.
        If (GongLvZhi(序号) <= 150) Then
            LbGongLv0.Text = "0.0"
            LbGongLv1.Text = "37.5"
            LbGongLv2.Text = "75.0"
            LbGongLv3.Text = "112.5"
            LbGongLv4.Text = "150.0"
            GbGongLv.Text = "功率曲线（单位：W）"
            电流曲线单位 = 1560 / 1125
        ElseIf (GongLvZhi(序号) <= 3000) Then
            LbGongLv0.Text = "0.0"
            LbGongLv1.Text = "750.0"
            LbGongLv2.Text = "1500.0"
            LbGongLv3.Text = "2250.0"
            LbGongLv4.Text = "3000.0"
            GbGongLv.Text = "功率曲线（单位：W）"
            电流曲线单位 = 1560 / 22500
        ElseIf (GongLvZhi(序号) <= 30000) Then
            LbGongLv0.Text = "0.0"
            LbGongLv1.Text = "7.5"
            LbGongLv2.Text = "15.0"
            LbGongLv3.Text = "22.5"
            LbGongLv4.Text = "30.0"
            GbGongLv.Text = "功率曲线（单位：KW）"
            电流曲线单位 = 1560 / 225
        ElseIf (GongLvZhi(序号) <= 180000) Then
            LbGongLv0.Text = "0.0"
            LbGongLv1.Text = "45.0"
            LbGongLv2.Text = "90.0"
            LbGongLv3.Text = "135.0"
            LbGongLv4.Text = "180.0"
            GbGongLv.Text = "功率曲线（单位：KW）"
            电流曲线单位 = 1560 / 1350
        ElseIf (GongLvZhi(序号) <= 1000000) Then
            LbGongLv0.Text = "0.0"
            LbGongLv1.Text = "250.0"
            LbGongLv2.Text = "500.0"
            LbGongLv3.Text = "750.0"
            LbGongLv4.Text = "1000.0"
            GbGongLv.Text = "功率曲线（单位：KW）"
            电流曲线单位 = 1560 / 7500.0
        End If
    End Sub
    ''' <summary>
    ''' Port names are sorted with the default string comparison, so "COM10" comes before "COM2".
    ''' </summary>
    Function 获取串口列表() As String()
        获取串口列表 = IO.Ports.SerialPort.GetPortNames()
        Array.Sort(获取串口列表)
    End Function
    ''' <summary>
    ''' Raised on a serial-port worker thread, so every control update goes through Invoke. The 100
    ''' ms sleep gives the rest of a frame time to arrive before BytesToRead is taken.
    ''' </summary>
    Private Sub Sp_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles Sp.DataReceived
        Sleep(100)
        '当串口未打开时，返回
        If ButChuanKou.Text = "联机" Or ButChuanKou.Text = "Connect" Then
            Exit Sub
        End If
        ' Du is sized to whatever is buffered; with nothing buffered it becomes empty, UBound is
        ' -1 and the frame falls through to the empty Else.
        ReDim Du(Sp.BytesToRead - 1)
        Sp.Read(Du, 0, Du.Length)
        ' Only 36-byte frames are acted on; frames of 8, 10 or 1 byte, and any other length, are
        ' read and dropped.
        If UBound(Du) = 7 Then
        ElseIf UBound(Du) = 35 Then
            ' While the device kind is still 0, 坐标值刷新 is invoked before the byte-3 dispatch. Types
            ' 2 and 3 are recorded here, but type 1 is not.
            If 设备类型 = 0 Then Invoke(New 曲线坐标值(AddressOf 坐标值刷新))  '处理曲线
            If Du(3) = 1 Then
                Invoke(New 交流(AddressOf 交流显示))  '交流电能表
            ElseIf Du(3) = 2 Then
                设备类型 = 2
                Invoke(New 直流(AddressOf 直流显示))  '直流电能表
            ElseIf Du(3) = 3 Then
                设备类型 = 3
                Invoke(New USB(AddressOf USB显示))  'USB
            End If
        ElseIf UBound(Du) = 9 Then
        ElseIf UBound(Du) = 0 Then
        Else
        End If
        ' Both buffers are cleared so that the next event starts from a new frame rather than from
        ' leftover bytes.
        Sp.DiscardInBuffer()
        Sp.DiscardOutBuffer()
    End Sub
    ''' <summary>
    ''' Sets every caption to Chinese, including the title text shown in the form.
    ''' </summary>
    Public Sub 中文()
        Text = "电能表测试程序（版本号：2.0.1）"
        GbChuanKou.Text = "串口设置"
        GbLeiXing.Text = "设备类型"
        GbYuYan.Text = "语言"
        ' The connection button keeps its state when translated, because Sp_DataReceived reads
        ' that caption to decide whether to process data.
        If ButChuanKou.Text = "Break Off" Then
            ButChuanKou.Text = "断开"
        ElseIf ButChuanKou.Text = "Connect" Then
            ButChuanKou.Text = "联机"
        End If
        ButShuaXin.Text = "刷新"
        LbJiaoLiu.Text = "交流电能"
        LbZhiLiu.Text = "直流电能"
        LbUsb.Text = "USB电能"
        GbShengJi.Text = "更新"
        But升级.Text = "更新"
        RbChina.Text = "中文"
        RbEnglish.Text = "English"

        GbDianYa.Text = "电压曲线（单位：V）"
        GbDianLiu.Text = "电流曲线（单位：A）"
        ' The power curve keeps its current unit, since 曲线调整 may have switched it to kW.
        If InStr(GbGongLv.Text, "KW") > 0 Then
            GbGongLv.Text = "功率曲线（单位：KW）"
        Else
            GbGongLv.Text = "功率曲线（单位：W）"
        End If

        GBJiaoLiu.Text = "交流参数"
        LbDianYa.Text = "电      压："
        LbDianLiu.Text = "电      流："
        LbGongLv.Text = "功      率："
        LbGongLvYinSu.Text = "功率因素："
        LbLeiJiDianLiang.Text = "累计电量："
        LbErYangHuaTan.Text = "二氧化碳："
        LbLeiJiDianFei.Text = "累计电费："
        LbJiaoLiuPinLv.Text = "交流频率："
        LbJiNeiWenDu.Text = "机内温度："
        LbDianJiaSheZhi.Text = "电价设置："
        LbLiangDu.Text = "背光设置："

        GBZhiLiu.Text = "直流参数"
        LbZhiLiuDianYa.Text = "电      压："
        LbZhiLiuDianLiu.Text = "电      流："
        LbZhiLiuGongLv.Text = "功      率："
        LbZhiLiuLeiJiRongLiang.Text = "累计容量："
        LbZhiLiuLeiJiDianLiang.Text = "累计电量："
        LbZhiLiuErYangHuaTan.Text = "二氧化碳："
        LbZhiLiuLeiJiDianFei.Text = "累计电费："
        LbZhiLiuJiShi.Text = "计      时："
        LbZhiLiuJiNeiWenDu.Text = "机内温度："
        LbZhiLiuDianJiaSheZhi.Text = "电价设置："
        LbZhiLiuLiangDu.Text = "背光设置："

        GbUsb.Text = "USB参数"
        LbUSBDianYa.Text = "电      压："
        LbUSBDianLiu.Text = "电      流："
        LbUSBGongLv.Text = "功      率："
        LbUSBLeiJiRongLiang.Text = "累计容量："
        LbUSBLeiJiDianLiang.Text = "累计电量："
        LbUSBDJia.Text = "USB_D+："
        LbUSBDJian.Text = "USB_D-："
        LbUSBJiShi.Text = "计      时："
        LbUSBJiNeiWenDu.Text = "机内温度："
        LbUsbLiangDu.Text = "背光设置："

        GbZhiLing.Text = "指令"
        ButDianLiangQingLing.Text = "电量清零"
        ButRongLiangQingLing.Text = "容量清零"
        ButShiJianQingLing.Text = "时间清零"
        ButQuanBuQingLing.Text = "全部清零"
        ButErYangHuaTanQingLing.Text = "二氧化碳清零"
        ButDianFeiQingLing.Text = "电费清零"
        ButSheZhiBeiGuang.Text = "设置背光时间"
        ButSheZhiDianJia.Text = "设置电价"
        ButXuanZhuan.Text = "旋转屏幕"

        GbBeiGuang.Text = "背光设置"
        ButBeiGuangOk.Text = "确定"
        ButBeiGuangExit.Text = "返回"
        LbBeiGuang.Text = "0：常灭；60：常亮"

        GbDianJia.Text = "电价设置"
        ButDianJiaOk.Text = "确定"
        ButDianJiaExit.Text = "返回"

        ButEnd.Text = "退出"
        ButOut.Text = "导出"
        ButSet.Text = "设置"
        ButOk.Text = "确定"
    End Sub
End Class
