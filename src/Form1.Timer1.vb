' Runs on each Timer1 tick and turns whatever byte frame sits in Du into screen output, then
' empties Du. A 36-byte frame is a measurement report: byte 3 picks one of three layouts,
' big-endian multi-byte fields are scaled and written to labels in the chosen language, and the
' new voltage, current and power go into history arrays indexed by XuHao. Three line charts are
' then rebuilt from that history, growing until 22 samples and then scrolling a 21-point window. A
' 10-byte frame is written byte by byte into T1 and T2. XuHao advances once per measurement frame,
' so the history arrays and chart arrays must stay in step with it.
Imports System.Net.Sockets

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' UBound 7 means an 8-byte frame; it skips all display work but is still cleared by the
        ' reset at the end.
        If UBound(Du) <> 7 Then

            ' A 36-byte frame (UBound 35) is a measurement report whose byte 3 holds the layout
            ' type.
            If UBound(Du) = 35 Then

                ' Byte 3 values 1, 2 and 3 turn the matching type label red and the other two
                ' black, store the type, and set buttons: 1 shows ButSheZhiDianJia and disables
                ' the three clearing buttons, 2 enables them, 3 swaps ButSheZhiDianJia for
                ' ButXuanZhuan. Any other value leaves 设备类型 as it was, so the frame is decoded
                ' with the last layout seen.
                If Du(3) = 1 Then
                    LbJiaoLiu.ForeColor = Color.Red
                    LbZhiLiu.ForeColor = Color.Black
                    LbUsb.ForeColor = Color.Black
                    设备类型 = 1
                    ButXuanZhuan.Visible = False
                    ButSheZhiDianJia.Visible = True
                    ButShiJianQingLing.Enabled = False
                    ButRongLiangQingLing.Enabled = False
                    ButQuanBuQingLing.Enabled = False
                ElseIf Du(3) = 2 Then
                    LbJiaoLiu.ForeColor = Color.Black
                    LbZhiLiu.ForeColor = Color.Red
                    LbUsb.ForeColor = Color.Black
                    设备类型 = 2
                    ButXuanZhuan.Visible = False
                    ButSheZhiDianJia.Visible = True
                    ButShiJianQingLing.Enabled = True
                    ButRongLiangQingLing.Enabled = True
                    ButQuanBuQingLing.Enabled = True
                ElseIf Du(3) = 3 Then
                    LbJiaoLiu.ForeColor = Color.Black
                    LbZhiLiu.ForeColor = Color.Black
                    LbUsb.ForeColor = Color.Red
                    设备类型 = 3
                    ButSheZhiDianJia.Visible = False
                    ButXuanZhuan.Visible = True
                    ButShiJianQingLing.Enabled = True
                    ButRongLiangQingLing.Enabled = True
                    ButQuanBuQingLing.Enabled = True
                End If

                ' Grows each history array so index XuHao exists; Preserve keeps earlier samples.
                ' If neither language button is checked the new slot is never written and stays 0.
                ReDim Preserve DianYaZhi(XuHao)
                ReDim Preserve DianLiuZhi(XuHao)
                ReDim Preserve GongLvZhi(XuHao)

                ' Multi-byte fields are big-endian: three bytes give b0*65536 + b1*256 + b2, then
                ' a power of ten sets the decimals. Both language branches compute the same
                ' numbers and differ only in label text, so a formula change must be made in both.
                Select Case 设备类型
                    Case 1
                        GBJiaoLiu.Visible = True
                        GBZhiLiu.Visible = False
                        GbUsb.Visible = False
                        If RbChina.Checked = True Then
                            ' Voltage is in tenths: bytes 0, 8, 152 give 2048 + 152 = 2200, shown
                            ' as 220.0V.
                            LbDianYa.Text = "电      压：" & Format((Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10, "0.0") & "V"
                            DianYaZhi(XuHao) = (Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10
                            ' Current is in thousandths: a raw 1500 is shown as 1.500A.
                            LbDianLiu.Text = "电      流：" & Format((Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 1000, "0.000") & "A"
                            DianLiuZhi(XuHao) = (Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 1000
                            LbGongLv.Text = "功      率：" & Format((Du(10) * 256 * 256 + Du(11) * 256 + Du(12)) / 10, "0.0") & "W"
                            GongLvZhi(XuHao) = (Du(10) * 256 * 256 + Du(11) * 256 + Du(12)) / 10
                            ' Energy is four big-endian bytes in hundredths of a kWh. A raw value
                            ' of 12345 is shown as 123.45 KWh.
                            LbLeiJiDianLiang.Text = "累计电量：" & Format(((Du(13) * 256 * 256 * 256 / 100) + (Du(14) * 256 * 256 / 100) + Du(15) * 256 / 100) + Du(16) / 100, "0.00") & "KWh"
                            ' Frequency is two bytes in tenths: a raw 500 is shown as 50.0Hz.
                            LbJiaoLiuPinLv.Text = "交流频率：" & Format((Du(20) * 256 + Du(21)) / 10, "0.0") & "Hz"
                            ' Temperature is a whole-degree 16-bit value; the second figure
                            ' converts it as C*9/5+32, so 25 shows as 25.0 and 77F.
                            LbJiNeiWenDu.Text = "机内温度：" & Format(Du(24) * 256 + Du(25), "0.0") & "℃ " & (((Du(24) * 256) + Du(25)) * 9 / 5 + 32) & "F"
                            ' Power factor arrives in thousandths but is formatted with one
                            ' decimal, so a raw 985 shows as 1.0.
                            LbGongLvYinSu.Text = "功率因素：" & Format((Du(22) * 256 + Du(23)) / 1000, "0.0")
                            LbDianJiaSheZhi.Text = "电价设置：" & Format((Du(17) * 256 * 256 + Du(18) * 256 + Du(19)) / 100, "0.00") & "元/KWh"
                            ' The charge multiplies the decoded price (bytes 17 to 19, in
                            ' hundredths) by the decoded energy in kWh. A price of 0.50 and
                            ' 200.00 KWh give 100.00.
                            LbLeiJiDianFei.Text = "累计电费：" & Format((Du(17) * 256 * 256 + Du(18) * 256 + Du(19)) / 100 * ((Du(13) * 256 * 256 * 256 / 100) + (Du(14) * 256 * 256 / 100) + Du(15) * 256 / 100 + Du(16) / 100), "0.00") & "元"
                            ' The CO2 figure is the decoded energy times 0.997: 200.00 KWh gives
                            ' 199.4Kg.
                            LbErYangHuaTan.Text = "二氧化碳：" & Format((((Du(13) * 256 * 256 * 256 / 100) + (Du(14) * 256 * 256 / 100) + Du(15) * 256 / 100) + Du(16) / 100) * 0.997, "0.0") & "Kg"
                            ' Byte 30 and the decoded price are kept in form fields; this handler
                            ' does not read them back.
                            JiaoLiuBeiGuang = Du(30)
                            JiaoLiuDianJia = (Du(17) * 256 * 256 + Du(18) * 256 + Du(19)) / 100
                        ElseIf RbEnglish.Checked = True Then
                            LbDianYa.Text = "Voltage：" & Format((Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10, "0.0") & "V"
                            DianYaZhi(XuHao) = (Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10
                            LbDianLiu.Text = "Current：" & Format((Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 1000, "0.000") & "A"
                            DianLiuZhi(XuHao) = (Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 1000
                            LbGongLv.Text = "Power：" & Format((Du(10) * 256 * 256 + Du(11) * 256 + Du(12)) / 10, "0.0") & "W"
                            GongLvZhi(XuHao) = (Du(10) * 256 * 256 + Du(11) * 256 + Du(12)) / 10
                            LbLeiJiDianLiang.Text = "Electricity：" & Format(((Du(13) * 256 * 256 * 256 / 100) + (Du(14) * 256 * 256 / 100) + Du(15) * 256 / 100) + Du(16) / 100, "0.00") & "KWh"
                            LbJiaoLiuPinLv.Text = "AC freq：" & Format((Du(20) * 256 + Du(21)) / 10, "0.0") & "Hz"
                            LbJiNeiWenDu.Text = "Internal temperature：" & Format(Du(24) * 256 + Du(25), "0.0") & "℃ " & (((Du(24) * 256) + Du(25)) * 9 / 5 + 32) & "F"
                            LbGongLvYinSu.Text = "Power Factor：" & Format((Du(22) * 256 + Du(23)) / 1000, "0.0")
                            LbDianJiaSheZhi.Text = "Elec.price Setting：" & Format((Du(17) * 256 * 256 + Du(18) * 256 + Du(19)) / 100, "0.00") & "￥/KWh"
                            LbLeiJiDianFei.Text = "Electricity charge：" & Format((Du(17) * 256 * 256 + Du(18) * 256 + Du(19)) / 100 * ((Du(13) * 256 * 256 * 256 / 100) + (Du(14) * 256 * 256 / 100) + Du(15) * 256 / 100 + Du(16) / 100), "0.00") & "元"
                            LbErYangHuaTan.Text = "Carbon dioxide：" & Format((((Du(13) * 256 * 256 * 256 / 100) + (Du(14) * 256 * 256 / 100) + Du(15) * 256 / 100) + Du(16) / 100) * 0.997, "0.0") & "Kg"
                            JiaoLiuBeiGuang = Du(30)
                            JiaoLiuDianJia = (Du(17) * 256 * 256 + Du(18) * 256 + Du(19)) / 100
                        End If

                    ' In this layout bytes 10 to 12 are a capacity in thousandths of Ah, and power
                    ' is computed from voltage and current instead of read from the frame.
                    Case 2
                        GBJiaoLiu.Visible = False
                        GBZhiLiu.Visible = True
                        GbUsb.Visible = False
                        If RbChina.Checked = True Then
                            LbZhiLiuDianYa.Text = "电      压：" & Format((Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10, "0.0") & "V"
                            DianYaZhi(XuHao) = (Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10
                            LbZhiLiuDianLiu.Text = "电      流：" & Format((Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 1000, "0.000") & "A"
                            DianLiuZhi(XuHao) = (Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 1000
                            ' Power is decoded voltage times decoded current: raw 120 and 2500
                            ' give 12.0 V times 2.500 A, shown as 30.0W.
                            LbZhiLiuGongLv.Text = "功      率：" & Format((Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10 * (Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 1000, "0.0") & "W"
                            GongLvZhi(XuHao) = (Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10 * (Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 1000
                            LbZhiLiuLeiJiRongLiang.Text = "累计容量：" & Format((Du(10) * 256 * 256 + Du(11) * 256 + Du(12)) / 1000, "0.000") & "Ah"
                            LbZhiLiuLeiJiDianLiang.Text = "累计电量：" & Format(((Du(13) * 256 * 256 * 256 / 100) + (Du(14) * 256 * 256 / 100) + Du(15) * 256 / 100) + Du(16) / 100, "0.00") & "KWh"
                            LbZhiLiuErYangHuaTan.Text = "二氧化碳：" & Format((((Du(13) * 256 * 256 * 256 / 100) + (Du(14) * 256 * 256 / 100) + Du(15) * 256 / 100) + Du(16) / 100) * 0.997, "0.0") & "Kg"
                            LbZhiLiuDianJiaSheZhi.Text = "电价设置：" & Format((Du(17) * 256 * 256 + Du(18) * 256 + Du(19)) / 100, "0.00") & "元/KWh"
                            LbZhiLiuLeiJiDianFei.Text = "累计电费：" & Format((Du(17) * 256 * 256 + Du(18) * 256 + Du(19)) / 100 * ((Du(13) * 256 * 256 * 256 / 100) + (Du(14) * 256 * 256 / 100) + Du(15) * 256 / 100 + Du(16) / 100), "0.00") & "元"
                            ' The timer takes hours from the 16-bit value in bytes 26 and 27,
                            ' minutes from byte 28 and seconds from byte 29, each padded to two
                            ' digits: 0, 5, 7, 9 shows as 05：07：09.
                            LbZhiLiuJiShi.Text = "计      时：" & Format(Du(26) * 256 + Du(27), "00") & "：" & Format(Du(28), "00") & "：" & Format(Du(29), "00")
                            LbZhiLiuJiNeiWenDu.Text = "机内温度：" & Format(Du(24) * 256 + Du(25), "0.0") & "℃ " & (((Du(24) * 256) + Du(25)) * 9 / 5 + 32) & "F"
                            ZhiLiuBeiGuang = Du(30)
                            ZhiLiuDianJia = (Du(17) * 256 * 256 + Du(18) * 256 + Du(19)) / 100
                        ElseIf RbEnglish.Checked = True Then
                            LbZhiLiuDianYa.Text = "Voltage：" & Format((Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10, "0.0") & "V"
                            DianYaZhi(XuHao) = (Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10
                            LbZhiLiuDianLiu.Text = "Current：" & Format((Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 1000, "0.000") & "A"
                            DianLiuZhi(XuHao) = (Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 1000
                            LbZhiLiuGongLv.Text = "Power：" & Format((Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10 * (Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 1000, "0.0") & "W"
                            GongLvZhi(XuHao) = (Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10 * (Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 1000
                            LbZhiLiuLeiJiRongLiang.Text = "Capacity：" & Format((Du(10) * 256 * 256 + Du(11) * 256 + Du(12)) / 1000, "0.000") & "Ah"
                            LbZhiLiuLeiJiDianLiang.Text = "Electricity：" & Format(((Du(13) * 256 * 256 * 256 / 100) + (Du(14) * 256 * 256 / 100) + Du(15) * 256 / 100) + Du(16) / 100, "0.00") & "KWh"
                            LbZhiLiuErYangHuaTan.Text = "Carbon dioxide：" & Format((((Du(13) * 256 * 256 * 256 / 100) + (Du(14) * 256 * 256 / 100) + Du(15) * 256 / 100) + Du(16) / 100) * 0.997, "0.0") & "Kg"
                            LbZhiLiuDianJiaSheZhi.Text = "Elec.price Setting：" & Format((Du(17) * 256 * 256 + Du(18) * 256 + Du(19)) / 100, "0.00") & "￥/KWh"
                            LbZhiLiuLeiJiDianFei.Text = "Electricty charge：" & Format((Du(17) * 256 * 256 + Du(18) * 256 + Du(19)) / 100 * ((Du(13) * 256 * 256 * 256 / 100) + (Du(14) * 256 * 256 / 100) + Du(15) * 256 / 100 + Du(16) / 100), "0.00") & "元"
                            LbZhiLiuJiShi.Text = "Time：" & Format(Du(26) * 256 + Du(27), "00") & "：" & Format(Du(28), "00") & "：" & Format(Du(29), "00")
                            LbZhiLiuJiNeiWenDu.Text = "Internal temperature：" & Format(Du(24) * 256 + Du(25), "0.0") & "℃ " & (((Du(24) * 256) + Du(25)) * 9 / 5 + 32) & "F"
                            ZhiLiuBeiGuang = Du(30)
                            ZhiLiuDianJia = (Du(17) * 256 * 256 + Du(18) * 256 + Du(19)) / 100
                        End If

                    ' This layout shifts fields: voltage and current are in hundredths, bytes 17
                    ' to 20 are two 16-bit values, temperature sits in bytes 21 and 22, the timer
                    ' in 23 to 26, and byte 27 is stored.
                    Case 3
                        GBJiaoLiu.Visible = False
                        GBZhiLiu.Visible = False
                        GbUsb.Visible = True
                        If RbChina.Checked = True Then
                            ' Voltage in hundredths with three decimals: a raw 512 is shown as
                            ' 5.120V.
                            LbUSBDianYa.Text = "电      压：" & Format((Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 100, "0.000") & "V"
                            DianYaZhi(XuHao) = (Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 100
                            LbUSBDianLiu.Text = "电      流：" & Format((Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 100, "0.000") & "A"
                            DianLiuZhi(XuHao) = (Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 100
                            ' Dividing raw voltage by 10 and raw current by 1000 equals hundredths
                            ' times hundredths, so power matches the shown values: raw 500 and 100
                            ' are 5.00 V and 1.00 A, giving 5.0W.
                            LbUSBGongLv.Text = "功      率：" & Format((Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10 * (Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 1000, "0.0") & "W"
                            GongLvZhi(XuHao) = (Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10 * (Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 1000
                            LbUSBLeiJiRongLiang.Text = "累计容量：" & Format((Du(10) * 256 * 256 + Du(11) * 256 + Du(12)) / 1000, "0.000") & "Ah"
                            ' Same four-byte energy decode as the other layouts, but labelled in
                            ' Wh.
                            LbUSBLeiJiDianLiang.Text = "累计电量：" & Format(((Du(13) * 256 * 256 * 256 / 100) + (Du(14) * 256 * 256 / 100) + Du(15) * 256 / 100) + Du(16) / 100, "0.00") & "Wh"
                            ' Each USB line is a 16-bit value in hundredths: bytes 1 and 74 give
                            ' 330, shown as 3.30V.
                            LbUSBDJia.Text = "USB_D+：" & Format((Du(17) * 256 + Du(18)) / 100, "0.00") & "V"
                            LbUSBDJian.Text = "USB_D-：" & Format((Du(19) * 256 + Du(20)) / 100, "0.00") & "V"
                            LbUSBJiShi.Text = "计      时：" & Format(Du(23) * 256 + Du(24), "00") & "：" & Format(Du(25), "00") & "：" & Format(Du(26), "00")
                            LbUSBJiNeiWenDu.Text = "机内温度：" & Format(Du(21) * 256 + Du(22), "0.0") & "℃ " & (((Du(21) * 256) + Du(22)) * 9 / 5 + 32) & "F"
                            UsbBeiGuang = Du(27)
                        ElseIf RbEnglish.Checked = True Then
                            LbUSBDianYa.Text = "Voltage：" & Format((Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 100, "0.000") & "V"
                            DianYaZhi(XuHao) = (Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 100
                            LbUSBDianLiu.Text = "Current：" & Format((Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 100, "0.000") & "A"
                            DianLiuZhi(XuHao) = (Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 100
                            LbUSBGongLv.Text = "Power：" & Format((Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10 * (Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 1000, "0.0") & "W"
                            GongLvZhi(XuHao) = (Du(4) * 256 * 256 + Du(5) * 256 + Du(6)) / 10 * (Du(7) * 256 * 256 + Du(8) * 256 + Du(9)) / 1000
                            LbUSBLeiJiRongLiang.Text = "Capacity：" & Format((Du(10) * 256 * 256 + Du(11) * 256 + Du(12)) / 1000, "0.000") & "Ah"
                            LbUSBLeiJiDianLiang.Text = "Electricity：" & Format(((Du(13) * 256 * 256 * 256 / 100) + (Du(14) * 256 * 256 / 100) + Du(15) * 256 / 100) + Du(16) / 100, "0.00") & "Wh"
                            LbUSBDJia.Text = "USB_D+：" & Format((Du(17) * 256 + Du(18)) / 100, "0.00") & "V"
                            LbUSBDJian.Text = "USB_D-：" & Format((Du(19) * 256 + Du(20)) / 100, "0.00") & "V"
                            LbUSBJiShi.Text = "Time：" & Format(Du(23) * 256 + Du(24), "00") & "：" & Format(Du(25), "00") & "：" & Format(Du(26), "00")
                            LbUSBJiNeiWenDu.Text = "Internal temperature：" & Format(Du(21) * 256 + Du(22), "0.0") & "℃ " & (((Du(21) * 256) + Du(22)) * 9 / 5 + 32) & "F"
                            UsbBeiGuang = Du(27)
                        End If
                End Select

                ' 指令允许 is called only once, after the first decoded measurement frame; the flag
                ' stops later calls.
                If 初始化 = False Then
                    指令允许()
                    初始化 = True
                End If
                ''''''画图''''''''''''''''''''''''''''''''
                Select Case 设备类型
                    Case 1
                        ' Point arrays hold one extra slot: sample n is stored at index n+1 with X
                        ' = 15n, and index 0 is not set here.
                        ReDim Preserve DianYa(XuHao + 1)
                        ReDim Preserve DianLiu(XuHao + 1)
                        ReDim Preserve GongLv(XuHao + 1)
                        ' Through XuHao 21 the display arrays grow along with the history; after
                        ' that a fixed 21-point window is rebuilt each tick.
                        If XuHao <= 21 Then
                            ReDim Preserve DianYaXianShi(XuHao + 1)
                            ReDim Preserve DianLiuXianShi(XuHao + 1)
                            ReDim Preserve GongLvXianShi(XuHao + 1)
                            DianYa(XuHao + 1).X = 15 * XuHao
                            ' 210 is the chart bottom and 42 pixels span 80 V, so higher values
                            ' plot higher: 220 V gives 210 - 115.5 = 94.5.
                            DianYa(XuHao + 1).Y = 210 - DianYaZhi(XuHao) * 42 / 80
                            DianYaXianShi(XuHao + 1).X = DianYa(XuHao + 1).X
                            DianYaXianShi(XuHao + 1).Y = DianYa(XuHao + 1).Y

                            DianLiu(XuHao + 1).X = 15 * XuHao
                            ' 42 pixels per ampere: 2.5 A gives 210 - 105 = 105.
                            DianLiu(XuHao + 1).Y = 210 - DianLiuZhi(XuHao) * 42
                            DianLiuXianShi(XuHao + 1).X = DianLiu(XuHao + 1).X
                            DianLiuXianShi(XuHao + 1).Y = DianLiu(XuHao + 1).Y

                            GongLv(XuHao + 1).X = 15 * XuHao
                            ' 42 pixels span 800 W: 1000 W gives 210 - 52.5 = 157.5.
                            GongLv(XuHao + 1).Y = 210 - GongLvZhi(XuHao) * 42 / 800
                            GongLvXianShi(XuHao + 1).X = GongLv(XuHao + 1).X
                            GongLvXianShi(XuHao + 1).Y = GongLv(XuHao + 1).Y
                        Else
                            ' ReDim without Preserve discards the previous window, leaving 21
                            ' fresh points, indices 0 to 20.
                            ReDim DianYaXianShi(20)
                            ReDim DianLiuXianShi(20)
                            ReDim GongLvXianShi(20)
                            For i = 0 To 20
                                ' The newest point is written on every pass, so it is in place
                                ' before i = 20 reads index XuHao+1.
                                DianYa(XuHao + 1).X = 15 * XuHao
                                DianYa(XuHao + 1).Y = 210 - DianYaZhi(XuHao) * 42 / 80
                                DianYaXianShi(i).X = 15 * i
                                ' Index XuHao-19+i walks the last 21 stored points: with XuHao 30,
                                ' i = 0 reads 11 and i = 20 reads 31, the newest. X runs 0 to 300
                                ' in steps of 15, so the curve scrolls left each tick.
                                DianYaXianShi(i).Y = DianYa(XuHao - (19 - i)).Y

                                DianLiu(XuHao + 1).X = 15 * XuHao
                                DianLiu(XuHao + 1).Y = 210 - DianLiuZhi(XuHao) * 42
                                DianLiuXianShi(i).X = 15 * i
                                DianLiuXianShi(i).Y = DianLiu(XuHao - (19 - i)).Y

                                GongLv(XuHao + 1).X = 15 * XuHao
                                GongLv(XuHao + 1).Y = 210 - GongLvZhi(XuHao) * 42 / 800
                                GongLvXianShi(i).X = 15 * i
                                GongLvXianShi(i).Y = GongLv(XuHao - (19 - i)).Y
                            Next

                            ' Fresh bitmaps and Graphics make each window start on a blank image.
                            ' In the growing phase the curve is drawn onto the bitmap already
                            ' held, extending the earlier drawing.
                            BmDianYa = New Bitmap(299, 210)
                            BmDianLiu = New Bitmap(299, 210)
                            BmGongLv = New Bitmap(299, 210)
                            GDianYa = Graphics.FromImage(BmDianYa)
                            GDianLiu = Graphics.FromImage(BmDianLiu)
                            GGongLv = Graphics.FromImage(BmGongLv)
                        End If

                        ' Tension 0 draws straight segments between consecutive points; setting
                        ' the PictureBox image shows the result.
                        GDianYa.DrawCurve(HuaDianYa, DianYaXianShi, 0)
                        PicDianYa.Image = BmDianYa
                        GDianLiu.DrawCurve(HuaDianLiu, DianLiuXianShi, 0)
                        PicDianLiu.Image = BmDianLiu
                        GGongLv.DrawCurve(HuaGongLv, GongLvXianShi, 0)
                        PicGongLv.Image = BmGongLv

                    Case 2

                        ' Same plotting flow as layout 1; only the voltage and power scales
                        ' differ.
                        ReDim Preserve DianYa(XuHao + 1)
                        ReDim Preserve DianLiu(XuHao + 1)
                        ReDim Preserve GongLv(XuHao + 1)
                        If XuHao <= 21 Then
                            ReDim Preserve DianYaXianShi(XuHao + 1)
                            ReDim Preserve DianLiuXianShi(XuHao + 1)
                            ReDim Preserve GongLvXianShi(XuHao + 1)
                            DianYa(XuHao + 1).X = 15 * XuHao
                            ' Val takes the leading number of LbDianYa4's text, and 52 pixels span
                            ' one eighth of it: with text 80, 52 pixels mean 10 V, so 12 V plots
                            ' at 210 - 62.4 = 147.6.
                            DianYa(XuHao + 1).Y = 210 - DianYaZhi(XuHao) * 52 / (Val(LbDianYa4.Text) / 8)
                            DianYaXianShi(XuHao + 1).X = DianYa(XuHao + 1).X
                            DianYaXianShi(XuHao + 1).Y = DianYa(XuHao + 1).Y

                            DianLiu(XuHao + 1).X = 15 * XuHao
                            DianLiu(XuHao + 1).Y = 210 - DianLiuZhi(XuHao) * 42
                            DianLiuXianShi(XuHao + 1).X = DianLiu(XuHao + 1).X
                            DianLiuXianShi(XuHao + 1).Y = DianLiu(XuHao + 1).Y

                            GongLv(XuHao + 1).X = 15 * XuHao
                            ' 42 pixels span 750 W: 300 W gives 210 - 16.8 = 193.2.
                            GongLv(XuHao + 1).Y = 210 - GongLvZhi(XuHao) * 42 / 750
                            GongLvXianShi(XuHao + 1).X = GongLv(XuHao + 1).X
                            GongLvXianShi(XuHao + 1).Y = GongLv(XuHao + 1).Y
                        Else
                            ReDim DianYaXianShi(20)
                            ReDim DianLiuXianShi(20)
                            ReDim GongLvXianShi(20)
                            For i = 0 To 20
                                DianYa(XuHao + 1).X = 15 * XuHao
                                DianYa(XuHao + 1).Y = 210 - DianYaZhi(XuHao) * 52 / (Val(LbDianYa4.Text) / 8)
                                DianYaXianShi(i).X = 15 * i
                                DianYaXianShi(i).Y = DianYa(XuHao - (19 - i)).Y

                                DianLiu(XuHao + 1).X = 15 * XuHao
                                DianLiu(XuHao + 1).Y = 210 - DianLiuZhi(XuHao) * 42
                                DianLiuXianShi(i).X = 15 * i
                                DianLiuXianShi(i).Y = DianLiu(XuHao - (19 - i)).Y

                                GongLv(XuHao + 1).X = 15 * XuHao
                                GongLv(XuHao + 1).Y = 210 - GongLvZhi(XuHao) * 42 / 750
                                GongLvXianShi(i).X = 15 * i
                                GongLvXianShi(i).Y = GongLv(XuHao - (19 - i)).Y
                            Next

                            BmDianYa = New Bitmap(299, 210)
                            BmDianLiu = New Bitmap(299, 210)
                            BmGongLv = New Bitmap(299, 210)
                            GDianYa = Graphics.FromImage(BmDianYa)
                            GDianLiu = Graphics.FromImage(BmDianLiu)
                            GGongLv = Graphics.FromImage(BmGongLv)

                        End If

                        GDianYa.DrawCurve(HuaDianYa, DianYaXianShi, 0)
                        PicDianYa.Image = BmDianYa
                        GDianLiu.DrawCurve(HuaDianLiu, DianLiuXianShi, 0)
                        PicDianLiu.Image = BmDianLiu
                        GGongLv.DrawCurve(HuaGongLv, GongLvXianShi, 0)
                        PicGongLv.Image = BmGongLv

                    Case 3
                        ReDim Preserve DianYa(XuHao + 1)
                        ReDim Preserve DianLiu(XuHao + 1)
                        ReDim Preserve GongLv(XuHao + 1)
                        If XuHao <= 21 Then
                            ReDim Preserve DianYaXianShi(XuHao + 1)
                            ReDim Preserve DianLiuXianShi(XuHao + 1)
                            ReDim Preserve GongLvXianShi(XuHao + 1)
                            DianYa(XuHao + 1).X = 15 * XuHao
                            ' 42 pixels span 7.5 V: 5 V gives 210 - 28 = 182.
                            DianYa(XuHao + 1).Y = 210 - DianYaZhi(XuHao) * 42 / 7.5
                            DianYaXianShi(XuHao + 1).X = DianYa(XuHao + 1).X
                            DianYaXianShi(XuHao + 1).Y = DianYa(XuHao + 1).Y

                            DianLiu(XuHao + 1).X = 15 * XuHao
                            DianLiu(XuHao + 1).Y = 210 - DianLiuZhi(XuHao) * 42
                            DianLiuXianShi(XuHao + 1).X = DianLiu(XuHao + 1).X
                            DianLiuXianShi(XuHao + 1).Y = DianLiu(XuHao + 1).Y

                            GongLv(XuHao + 1).X = 15 * XuHao
                            ' 42 pixels span 40 W: 10 W gives 210 - 10.5 = 199.5.
                            GongLv(XuHao + 1).Y = 210 - GongLvZhi(XuHao) * 42 / 40
                            GongLvXianShi(XuHao + 1).X = GongLv(XuHao + 1).X
                            GongLvXianShi(XuHao + 1).Y = GongLv(XuHao + 1).Y
                        Else
                            ReDim DianYaXianShi(20)
                            ReDim DianLiuXianShi(20)
                            ReDim GongLvXianShi(20)
                            For i = 0 To 20
                                DianYa(XuHao + 1).X = 15 * XuHao
                                DianYa(XuHao + 1).Y = 210 - DianYaZhi(XuHao) * 42 / 7.5
                                DianYaXianShi(i).X = 15 * i
                                DianYaXianShi(i).Y = DianYa(XuHao - (19 - i)).Y

                                DianLiu(XuHao + 1).X = 15 * XuHao
                                DianLiu(XuHao + 1).Y = 210 - DianLiuZhi(XuHao) * 42
                                DianLiuXianShi(i).X = 15 * i
                                DianLiuXianShi(i).Y = DianLiu(XuHao - (19 - i)).Y

                                GongLv(XuHao + 1).X = 15 * XuHao
                                GongLv(XuHao + 1).Y = 210 - GongLvZhi(XuHao) * 42 / 40
                                GongLvXianShi(i).X = 15 * i
                                GongLvXianShi(i).Y = GongLv(XuHao - (19 - i)).Y
                            Next

                            BmDianYa = New Bitmap(299, 210)
                            BmDianLiu = New Bitmap(299, 210)
                            BmGongLv = New Bitmap(299, 210)
                        End If
                        ' In this layout the Graphics objects are recreated from the current
                        ' bitmaps on every tick, in both the growing and the windowed phase.
                        GDianYa = Graphics.FromImage(BmDianYa)
                        GDianYa.DrawCurve(HuaDianYa, DianYaXianShi, 0)
                        PicDianYa.Image = BmDianYa

                        GDianLiu = Graphics.FromImage(BmDianLiu)
                        GDianLiu.DrawCurve(HuaDianLiu, DianLiuXianShi, 0)
                        PicDianLiu.Image = BmDianLiu

                        GGongLv = Graphics.FromImage(BmGongLv)
                        GGongLv.DrawCurve(HuaGongLv, GongLvXianShi, 0)
                        PicGongLv.Image = BmGongLv
                End Select

                ''''''画图结束'''''''''''''''''''''
                XuHao += 1

            ElseIf UBound(Du) = 9 Then
                ' A 10-byte frame replaces T1 with a header and one byte per line, while T2 keeps
                ' appending, so T2 accumulates every such frame.
                T1.Text = "控制"
                T2.Text = T2.Text & "控制" & vbCrLf
                For i = 0 To UBound(Du)
                    T1.Text = T1.Text & Du(i) & vbCrLf
                    T2.Text = T2.Text & Du(i) & vbCrLf
                Next
            End If

        End If
        ' Cutting Du to one element makes its UBound 0, which matches no branch, so the same frame
        ' is not handled again unless Du is refilled.
        ReDim Du(0)
    End Sub

End Class
