' Turns button clicks into 10-byte command frames written to the serial port Sp, and runs
' connecting, disconnecting and the on-form backlight and unit-price panels. Every frame starts
' 255, 85, 17, then the device type, a command code in byte 4, and bytes 5–8 (zero except in the
' setting frames). Byte 9 is the sum of bytes 2, 3, 4 and any payload bytes, Xor &H44. Most
' senders fill the shared 控制 array in place, open Sp if it is closed, write, then Sleep 500 ms on
' the UI thread. Connecting resets the plot point arrays, scale factors and bitmaps, and
' disconnecting closes the port and disables the command buttons through 指令禁止.
Imports System.IO.Ports
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '/////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        ' Shows the character code of "L" (76) in a message box; it touches no port or shared
        ' state.
        MsgBox(Asc("L"))
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click

        ' Builds its own frame in Fa rather than 控制, with command code 18 and the device type byte
        ' fixed at 1. Checksum: 17 + 1 + 18 = 36 (&H24), and &H24 Xor &H44 = &H60 = 96.
        ReDim Fa(9)
        Fa(0) = 255
        Fa(1) = 85
        Fa(2) = 17
        Fa(3) = 1
        Fa(4) = 18
        Fa(5) = 0
        Fa(6) = 0
        Fa(7) = 0
        Fa(8) = 0
        Fa(9) = (Fa(2) + Fa(3) + Fa(4)) Xor &H44
        If Sp.IsOpen = False Then Sp.Open()
        Sp.Write(Fa, 0, 10)

    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click

        ' Same frame as Button2 but with command 17: 17 + 1 + 17 = 35 (&H23), and &H23 Xor &H44 =
        ' &H67 = 103.
        ReDim Fa(9)
        Fa(0) = 255
        Fa(1) = 85
        Fa(2) = 17
        Fa(3) = 1
        Fa(4) = 17
        Fa(5) = 0
        Fa(6) = 0
        Fa(7) = 0
        Fa(8) = 0
        Fa(9) = (Fa(2) + Fa(3) + Fa(4)) Xor &H44
        If Sp.IsOpen = False Then Sp.Open()
        Sp.Write(Fa, 0, 10)

    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click

        ' Resets Du to a single element and opens the port if needed; nothing is written.
        ReDim Du(0)

        If Sp.IsOpen = False Then Sp.Open()

    End Sub

    Private Sub ButShuaXin_Click(sender As System.Object, e As System.EventArgs) Handles ButShuaXin.Click
        Dim 串口名() As String

        串口名 = 获取串口列表()

        ' Clearing before refilling keeps repeated refreshes from listing the same port twice.
        CbChuanKou.Items.Clear()

        ' If the returned array is empty, UBound is -1 and the loop adds nothing.
        For i = 0 To UBound(串口名)
            CbChuanKou.Items.Add(串口名(i))
        Next i
    End Sub

    Private Sub ButChuanKou_Click(sender As System.Object, e As System.EventArgs) Handles ButChuanKou.Click
        ' An empty port box returns before the button is disabled, so the button stays clickable.
        If CbChuanKou.Text.Trim = "" Then Exit Sub
        ButChuanKou.Enabled = False
        ' The caption doubles as the connection state: either language's connect caption means
        ' disconnected. It is swapped to the matching disconnect text only after the port has
        ' opened.
        If ButChuanKou.Text = "联机" Or ButChuanKou.Text = "Connect" Then
            If CbChuanKou.Text.Trim = "" Then Exit Sub
            ' SerialPort rejects a PortName change while the port is open, so any open port is
            ' closed first.
            If Sp.IsOpen = True Then
                Sp.Close()              '先将串口关闭
            End If
            Sp.PortName = CbChuanKou.Text.Trim()  '设置串口号
            Try
                Sp.Open()              '再打开串口
            Catch ex As Exception
                ' On an open failure the error is shown and the button re-enabled before
                ' returning. No plot state is reset and the caption stays on connect.
                MsgBox(ex.Message)
                ButChuanKou.Enabled = True
                Exit Sub
            End Try

            ' Each plot array is cut back to one starting point at (0, 210). 210 is the height of
            ' the 299×210 bitmaps created below, so each curve starts on their bottom edge.
            ReDim DianYa(0)
            ReDim DianYaXianShi(0)
            ReDim DianLiu(0)
            ReDim DianLiuXianShi(0)
            ReDim GongLv(0)
            ReDim GongLvXianShi(0)

            DianYa(0).X = 0
            DianYa(0).Y = 210
            DianYaXianShi(0).X = 0
            DianYaXianShi(0).Y = 210
            DianLiu(0).X = 0
            DianLiu(0).Y = 210
            DianLiuXianShi(0).X = 0
            DianLiuXianShi(0).Y = 210
            GongLv(0).X = 0
            GongLv(0).Y = 210
            GongLvXianShi(0).X = 0
            GongLvXianShi(0).Y = 210

            ' Sample index, zoom scales (1 means fully zoomed out), scroll starts, device type and
            ' zoom flag all restart, so a new session begins with an unzoomed plot.
            XuHao = 0
            电压缩放 = 1
            电流缩放 = 1
            功率缩放 = 1
            电压起始 = 0
            电流起始 = 0
            功率起始 = 0
            设备类型 = 0
            放大标志 = False
            电流缩放比例 = 1
            功率曲线单位 = 0.06933333333333333
            电流曲线单位 = 20.8

            计时 = 0
            是否计时 = False
            ' Timer2 and IsOk are switched on only after the port opened. The mouse-wheel zoom
            ' handler returns at once while IsOk is False.
            Timer2.Enabled = True
            IsOk = True
            ' Each session gets new bitmaps, Graphics objects and red pens, replacing the
            ' references from the previous connect.
            BmDianYa = New System.Drawing.Bitmap(299, 210)
            GDianYa = System.Drawing.Graphics.FromImage(BmDianYa)
            HuaDianYa = New Pen(Brushes.Red, 1)

            BmDianLiu = New System.Drawing.Bitmap(299, 210)
            GDianLiu = System.Drawing.Graphics.FromImage(BmDianLiu)
            HuaDianLiu = New Pen(Brushes.Red, 1)

            BmGongLv = New System.Drawing.Bitmap(299, 210)
            GGongLv = System.Drawing.Graphics.FromImage(BmGongLv)
            HuaGongLv = New Pen(Brushes.Red, 1)

            If ButChuanKou.Text = "联机" Then
                ButChuanKou.Text = "断开"
            ElseIf ButChuanKou.Text = "Connect" Then
                ButChuanKou.Text = "Break Off"
            End If

            ' These buttons are enabled on connect and disabled again on disconnect.
            Button5.Enabled = True
            Button6.Enabled = True
            Button7.Enabled = True
            Button9.Enabled = True
        ElseIf ButChuanKou.Text = "断开" Or ButChuanKou.Text = "Break Off" Then
            ' Any exception in the disconnect path is swallowed, and the last line of the method
            ' still re-enables the connect button.
            Try
                If ButChuanKou.Text = "断开" Then
                    ButChuanKou.Text = "联机"
                ElseIf ButChuanKou.Text = "Break Off" Then
                    ButChuanKou.Text = "Connect"
                End If

                ' Both buffers are discarded before Close so pending bytes are dropped instead of
                ' lingering into the next session.
                If Sp.IsOpen = True Then
                    Sp.DiscardOutBuffer()      ' 清除输出缓冲区
                    Sp.DiscardInBuffer()       ' 清除输入缓冲区
                    Sp.Close()              '先将串口关闭
                End If

                IsOk = False
                初始化 = False
                指令禁止()
                ' 指令禁止 has just disabled ButChuanKou and ButShuaXin along with the command
                ' buttons, so these two must be re-enabled after that call, not before.
                ButChuanKou.Enabled = True
                ButShuaXin.Enabled = True

                Button5.Enabled = False
                Button6.Enabled = False
                Button7.Enabled = False
                Button9.Enabled = False
                Timer2.Enabled = False

            Catch ex As Exception
            End Try
        End If

        ButChuanKou.Enabled = True
    End Sub

    Private Sub ButShang_Click(sender As System.Object, e As System.EventArgs) Handles ButShang.Click


        控制(0) = 255
        控制(1) = 85
        控制(2) = 17
        控制(3) = 设备类型
        ' Device type 3 uses codes 51/52 for up/down, the same codes ButJia and ButJian send;
        ' other types use 17/18. With type 3 the checksum is 17 + 3 + 51 = 71 (&H47), and &H47 Xor
        ' &H44 = 3.
        If 设备类型 = 3 Then
            控制(4) = 51
        Else
            控制(4) = 17
        End If

        控制(5) = 0
        控制(6) = 0
        控制(7) = 0
        控制(8) = 0
        控制(9) = (控制(2) + 控制(3) + 控制(4)) Xor &H44
        If Sp.IsOpen = False Then Sp.Open()
        Sp.Write(控制, 0, 10)
        ' Sleep blocks the UI thread for 500 ms after the write, so no other click is handled
        ' until it returns.
        Sleep(500)


    End Sub
    '-----------------------------------------------------------------
    Private Sub ButXia_Click(sender As System.Object, e As System.EventArgs) Handles ButXia.Click

        控制(0) = 255
        控制(1) = 85
        控制(2) = 17
        控制(3) = 设备类型
        If 设备类型 = 3 Then
            控制(4) = 52
        Else
            控制(4) = 18
        End If

        控制(5) = 0
        控制(6) = 0
        控制(7) = 0
        控制(8) = 0
        控制(9) = (控制(2) + 控制(3) + 控制(4)) Xor &H44
        If Sp.IsOpen = False Then Sp.Open()
        Sp.Write(控制, 0, 10)
        Sleep(500)

    End Sub

    ''' <summary>
    ''' Sends command code 1 with no payload. The frame otherwise matches the other clear commands,
    ''' which differ only in byte 4.
    ''' </summary>
    Private Sub ButDianLiangQingLing_Click(sender As System.Object, e As System.EventArgs) Handles ButDianLiangQingLing.Click

        控制(0) = 255
        控制(1) = 85
        控制(2) = 17
        控制(3) = 设备类型
        控制(4) = 1
        控制(5) = 0
        控制(6) = 0
        控制(7) = 0
        控制(8) = 0
        控制(9) = (控制(2) + 控制(3) + 控制(4)) Xor &H44
        If Sp.IsOpen = False Then Sp.Open()
        Sp.Write(控制, 0, 10)
        Sleep(500)

    End Sub

    ''' <summary>
    ''' Sends command code 3 with no payload. Unlike the clear-all handler, it leaves the local
    ''' elapsed-time counters untouched.
    ''' </summary>
    Private Sub ButShiJianQingLing_Click(sender As System.Object, e As System.EventArgs) Handles ButShiJianQingLing.Click

        控制(0) = 255
        控制(1) = 85
        控制(2) = 17
        控制(3) = 设备类型
        控制(4) = 3
        控制(5) = 0
        控制(6) = 0
        控制(7) = 0
        控制(8) = 0
        控制(9) = (控制(2) + 控制(3) + 控制(4)) Xor &H44
        If Sp.IsOpen = False Then Sp.Open()
        Sp.Write(控制, 0, 10)
        Sleep(500)

    End Sub

    ''' <summary>
    ''' Sends command code 2 with no payload; the checksum for type 1 is 17 + 1 + 2 = 20 (&amp;H14)
    ''' Xor &amp;H44 = &amp;H50 = 80.
    ''' </summary>
    Private Sub ButRongLiangQingLing_Click(sender As System.Object, e As System.EventArgs) Handles ButRongLiangQingLing.Click

        控制(0) = 255
        控制(1) = 85
        控制(2) = 17
        控制(3) = 设备类型
        控制(4) = 2
        控制(5) = 0
        控制(6) = 0
        控制(7) = 0
        控制(8) = 0
        控制(9) = (控制(2) + 控制(3) + 控制(4)) Xor &H44
        If Sp.IsOpen = False Then Sp.Open()
        Sp.Write(控制, 0, 10)
        Sleep(500)

    End Sub
    '-----------------------------------------------------------------
    Private Sub ButQuanBuQingLing_Click(sender As System.Object, e As System.EventArgs) Handles ButQuanBuQingLing.Click

        控制(0) = 255
        控制(1) = 85
        控制(2) = 17
        控制(3) = 设备类型
            控制(4) = 5
        控制(5) = 0
        控制(6) = 0
        控制(7) = 0
        控制(8) = 0
        控制(9) = (控制(2) + 控制(3) + 控制(4)) Xor &H44
        ' After the frame with code 5 is sent, the local elapsed-time counters 计时, 时, 分 and 秒 are
        ' also zeroed.
        If Sp.IsOpen = False Then Sp.Open()
        Sp.Write(控制, 0, 10)
        Sleep(500)

        计时 = 0
        时 = 0
        分 = 0
        秒 = 0
    End Sub

    ''' <summary>
    ''' Loads the stored backlight value for device types 1–3 into the numeric box; any other type
    ''' leaves the box at its previous value. The command group stays disabled until OK or Exit
    ''' closes the panel.
    ''' </summary>
    Private Sub ButSheZhiBeiGuang_Click(sender As System.Object, e As System.EventArgs) Handles ButSheZhiBeiGuang.Click

        If 设备类型 = 1 Then '交流
            NBeiGuang.Value = JiaoLiuBeiGuang
        ElseIf 设备类型 = 2 Then '直流
            NBeiGuang.Value = ZhiLiuBeiGuang
        ElseIf 设备类型 = 3 Then ' USB
            NBeiGuang.Value = UsbBeiGuang
        End If
        GbZhiLing.Enabled = False
        GbBeiGuang.Visible = True
    End Sub
    ''' <summary>
    ''' Disables every command button plus the connect and refresh buttons. 指令允许 below enables the
    ''' same list, so the two must be changed together.
    ''' </summary>
    Public Sub 指令禁止()

        ButDianLiangQingLing.Enabled = False
        ButRongLiangQingLing.Enabled = False
        ButShiJianQingLing.Enabled = False
        ButQuanBuQingLing.Enabled = False
        ButShang.Enabled = False
        ButXia.Enabled = False
        ButSheZhiBeiGuang.Enabled = False
        ButSheZhiDianJia.Enabled = False
        ButChuanKou.Enabled = False
        ButShuaXin.Enabled = False
        ButXuanZhuan.Enabled = False

        ButJia.Enabled = False
        ButJian.Enabled = False
        ButSet.Enabled = False
        ButOk.Enabled = False
        ButOut.Enabled = False
        ButErYangHuaTanQingLing.Enabled = False
        ButDianFeiQingLing.Enabled = False

    End Sub
    '---------------------------------------------------
    Public Sub 指令允许()

        ButDianLiangQingLing.Enabled = True
        ButRongLiangQingLing.Enabled = True
        ButShiJianQingLing.Enabled = True
        ButQuanBuQingLing.Enabled = True
        ButShang.Enabled = True
        ButXia.Enabled = True
        ButSheZhiBeiGuang.Enabled = True
        ButSheZhiDianJia.Enabled = True
        ButChuanKou.Enabled = True
        ButShuaXin.Enabled = True
        ButXuanZhuan.Enabled = True

        ButJia.Enabled = True
        ButJian.Enabled = True
        ButSet.Enabled = True
        ButOk.Enabled = True
        ButOut.Enabled = True
        ButErYangHuaTanQingLing.Enabled = True
        ButDianFeiQingLing.Enabled = True

    End Sub

    ''' <summary>
    ''' Closes the backlight panel without sending anything and re-enables the command group and all
    ''' command buttons.
    ''' </summary>
    Private Sub ButBeiGuangExit_Click(sender As System.Object, e As System.EventArgs) Handles ButBeiGuangExit.Click

        GbBeiGuang.Visible = False
        GbZhiLing.Enabled = True
        指令允许()

    End Sub

    ''' <summary>
    ''' The chosen value is stored per device type and carried in byte 8, which is also added into
    ''' the checksum. For any other type, byte 8 keeps whatever the last frame left in 控制. E.g. type
    ''' 1, value 5: 17 + 1 + 33 + 5 = 56 (&amp;H38), and &amp;H38 Xor &amp;H44 = &amp;H7C = 124.
    ''' </summary>
    Private Sub ButBeiGuangOk_Click(sender As System.Object, e As System.EventArgs) Handles ButBeiGuangOk.Click

        If 设备类型 = 1 Then '交流
            JiaoLiuBeiGuang = NBeiGuang.Value
            控制(8) = JiaoLiuBeiGuang
        ElseIf 设备类型 = 2 Then '直流
            ZhiLiuBeiGuang = NBeiGuang.Value
            控制(8) = ZhiLiuBeiGuang
        ElseIf 设备类型 = 3 Then ' USB
            UsbBeiGuang = NBeiGuang.Value
            控制(8) = UsbBeiGuang
        End If

        控制(0) = 255
        控制(1) = 85
        控制(2) = 17
        控制(3) = 设备类型
        控制(4) = 33
        控制(5) = 0
        控制(6) = 0
        控制(7) = 0

        控制(9) = (控制(2) + 控制(3) + 控制(4) + 控制(8)) Xor &H44
        If Sp.IsOpen = False Then Sp.Open()
        Sp.Write(控制, 0, 10)
        GbBeiGuang.Visible = False
        GbZhiLing.Enabled = True
        Sleep(500)
    End Sub


    Private Sub Form1_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize


    End Sub

    ''' <summary>
    ''' Only types 1 and 2 have a stored price; for any other type the box keeps its previous value.
    ''' </summary>
    Private Sub ButSheZhiDianJia_Click(sender As System.Object, e As System.EventArgs) Handles ButSheZhiDianJia.Click

        If 设备类型 = 1 Then '交流
            NDianJia.Value = JiaoLiuDianJia
        ElseIf 设备类型 = 2 Then  '直流
            NDianJia.Value = ZhiLiuDianJia
        End If

        GbZhiLing.Enabled = False
        GbDianJia.Visible = True
    End Sub

    Private Sub ButDianJiaExit_Click(sender As System.Object, e As System.EventArgs) Handles ButDianJiaExit.Click
        指令允许()
        GbDianJia.Visible = False
        GbZhiLing.Enabled = True
    End Sub

    Private Sub ButDianJiaOk_Click(sender As System.Object, e As System.EventArgs) Handles ButDianJiaOk.Click

        ' The price is multiplied by 100 and split big-endian into bytes 6, 7 and 8:
        ' integer-divide by 65536, then divide the remainder by 256, then take mod 256. E.g. 700
        ' gives 70000 → 1, 17, 112. For types other than 1 and 2 these bytes keep their earlier
        ' contents.
        If 设备类型 = 1 Then '交流
            JiaoLiuDianJia = NDianJia.Value
            控制(6) = (JiaoLiuDianJia * 100) \ (256 * 256)
            控制(7) = ((JiaoLiuDianJia * 100) - (256 * 256 * ((JiaoLiuDianJia * 100) \ (256 * 256)))) \ 256
            控制(8) = (JiaoLiuDianJia * 100) Mod 256
        ElseIf 设备类型 = 2 Then '直流
            ZhiLiuDianJia = NDianJia.Value
            控制(6) = (ZhiLiuDianJia * 100) \ (256 * 256)
            控制(7) = ((ZhiLiuDianJia * 100) - (256 * 256 * ((ZhiLiuDianJia * 100) \ (256 * 256)))) \ 256
            控制(8) = (ZhiLiuDianJia * 100) Mod 256
        End If

        控制(0) = 255
        控制(1) = 85
        控制(2) = 17
        控制(3) = 设备类型
        控制(4) = 34
        控制(5) = 0
        ' Unlike the other senders, this checksum also covers bytes 6–8 and is reduced mod 256
        ' before the Xor. For type 1 and price 700: 17 + 1 + 34 + 1 + 17 + 112 = 182 (&HB6), and
        ' &HB6 Xor &H44 = &HF2 = 242.
        Dim 校验和 As Integer
        校验和 = Val(控制(2)) + Val(控制(3)) + Val(控制(4)) + Val(控制(6)) + Val(控制(7)) + Val(控制(8))
        If 校验和 >= 256 Then
            校验和 = 校验和 Mod 256
        End If

        控制(9) = 校验和 Xor &H44
        If Sp.IsOpen = False Then Sp.Open()
        ' Both buffers are emptied right before the write, so no earlier unread input is waiting
        ' when bytes arrive after this frame.
        Sp.DiscardOutBuffer()      ' 清除输出缓冲区
        Sp.DiscardInBuffer()       ' 清除输入缓冲区
        Sp.Write(控制, 0, 10)

        GbZhiLing.Enabled = True
        GbDianJia.Visible = False
        Sleep(500)

    End Sub

    '---------------------------------------------------
    Private Sub RbChina_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RbChina.CheckedChanged
        中文()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires when a radio button is unchecked as well as checked, so one language
    ''' switch raises both handlers.
    ''' </summary>
    Private Sub RbEnglish_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RbEnglish.CheckedChanged
        英文()
    End Sub


    ''' <summary>
    ''' Shows the about text in whichever language button is checked; if neither is checked, nothing
    ''' appears.
    ''' </summary>
    Private Sub PicShangBiao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicShangBiao.Click

        If RbChina.Checked = True Then
            MsgBox("北风仪器制造厂" & vbCrLf & _
                   "Versin：2.0.1" & vbCrLf & vbCrLf & _
                   "适用于ZENTRO LUMAX 星辉/" & vbCrLf & "XINGHUI" & vbCrLf & "品牌电能表", , "电能表测试程序")
        ElseIf RbEnglish.Checked = True Then
            MsgBox("Northwind Instrument" & vbCrLf & "Works" & vbCrLf & "Versin：2.0.1" & vbCrLf & vbCrLf & _
                   "Applied to the ZENTRO LUMAX 星" & vbCrLf & "辉/XINGHUI" & vbCrLf & "Brand watt-hour meter", , "Electric Energy Meter Test Program")
        End If


    End Sub

    ''' <summary>
    ''' End stops the program at once without raising the form's closing events, and the port is not
    ''' closed here first.
    ''' </summary>
    Private Sub ButEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButEnd.Click

        End
    End Sub

    ''' <summary>
    ''' Sends code 50. ButSet turns its own text red and this handler turns it white again, so the
    ''' red color lasts from a set command until this command is sent.
    ''' </summary>
    Private Sub ButOk_Click(sender As System.Object, e As System.EventArgs) Handles ButOk.Click

        控制(0) = 255
        控制(1) = 85
        控制(2) = 17
        控制(3) = 设备类型
        控制(4) = 50
        控制(5) = 0
        控制(6) = 0
        控制(7) = 0
        控制(8) = 0
        控制(9) = (控制(2) + 控制(3) + 控制(4)) Xor &H44
        If Sp.IsOpen = False Then Sp.Open()
        Sp.DiscardOutBuffer()      ' 清除输出缓冲区
        Sp.DiscardInBuffer()       ' 清除输入缓冲区
        Sp.Write(控制, 0, 10)
        Sleep(500)
        ButSet.ForeColor = Color.White
    End Sub

    ''' <summary>
    ''' Codes 52 (ButJian) and 51 (ButJia) match the up/down codes that ButXia and ButShang send for
    ''' device type 3.
    ''' </summary>
    Private Sub ButJian_Click(sender As System.Object, e As System.EventArgs) Handles ButJian.Click

        控制(0) = 255
        控制(1) = 85
        控制(2) = 17
        控制(3) = 设备类型
        控制(4) = 52
        控制(5) = 0
        控制(6) = 0
        控制(7) = 0
        控制(8) = 0
        控制(9) = (控制(2) + 控制(3) + 控制(4)) Xor &H44
        If Sp.IsOpen = False Then Sp.Open()
        Sp.DiscardOutBuffer()      ' 清除输出缓冲区
        Sp.DiscardInBuffer()       ' 清除输入缓冲区
        Sp.Write(控制, 0, 10)
        Sleep(500)
    End Sub

    Private Sub ButJia_Click(sender As System.Object, e As System.EventArgs) Handles ButJia.Click

        控制(0) = 255
        控制(1) = 85
        控制(2) = 17
        控制(3) = 设备类型
        控制(4) = 51
        控制(5) = 0
        控制(6) = 0
        控制(7) = 0
        控制(8) = 0
        控制(9) = (控制(2) + 控制(3) + 控制(4)) Xor &H44
        If Sp.IsOpen = False Then Sp.Open()
        Sp.DiscardOutBuffer()      ' 清除输出缓冲区
        Sp.DiscardInBuffer()       ' 清除输入缓冲区
        Sp.Write(控制, 0, 10)
        Sleep(500)
    End Sub

    ''' <summary>
    ''' Sends code 49 and marks ButSet red until ButOk sends code 50.
    ''' </summary>
    Private Sub ButSet_Click(sender As System.Object, e As System.EventArgs) Handles ButSet.Click

        控制(0) = 255
        控制(1) = 85
        控制(2) = 17
        控制(3) = 设备类型
        控制(4) = 49
        控制(5) = 0
        控制(6) = 0
        控制(7) = 0
        控制(8) = 0
        控制(9) = (控制(2) + 控制(3) + 控制(4)) Xor &H44
        If Sp.IsOpen = False Then Sp.Open()
        Sp.DiscardOutBuffer()      ' 清除输出缓冲区
        Sp.DiscardInBuffer()       ' 清除输入缓冲区
        Sp.Write(控制, 0, 10)
        Sleep(500)
        ButSet.ForeColor = Color.Red
    End Sub

    ''' <summary>
    ''' Ignored while disconnected, that is while the caption still reads connect. Copies the
    ''' voltage panel's title and axis labels into the shared magnified group box, sets 放大标志 and
    ''' shows the box.
    ''' </summary>
    Private Sub PicDianYa_DoubleClick(sender As Object, e As EventArgs) Handles PicDianYa.DoubleClick
        '电压
        If ButChuanKou.Text = "联机" Or ButChuanKou.Text = "Connect" Then Exit Sub
        放大标志 = True
        Gb放大.Location = New Point(181, 91)
        Gb放大.Text = GbDianYa.Text
        Lb4.Text = LbDianYa4.Text
        Lb3.Text = LbDianYa3.Text
        Lb2.Text = LbDianYa2.Text
        Lb1.Text = LbDianYa1.Text
        Lb0.Text = LbDianYa0.Text
        Lb时间0.Text = LbDianYa01.Text
        Lb时间1.Text = LbDianYa02.Text
        Lb时间2.Text = LbDianYa03.Text
        Lb时间3.Text = LbDianYa04.Text
        Lb时间4.Text = LbDianYa05.Text
        Lb时间5.Text = LbDianYa06.Text


        Gb放大.Visible = True
    End Sub

    Private Sub PicDianYa_MouseLeave(sender As Object, e As EventArgs) Handles PicDianYa.MouseLeave


    End Sub

    ''' <summary>
    ''' Only works after a successful connect. Wheel forward shrinks 电压缩放 by 10% (zoom in); wheel
    ''' back grows it by 10%, capped at 1. 电压起始 is then the fraction (1 − scale) of XuHao, truncated
    ''' by Int. One forward notch (0.9) with XuHao 200 lands near 20, possibly 19 because of
    ''' floating rounding.
    ''' </summary>
    Private Sub PicDianYa_MouseWheel(sender As Object, e As MouseEventArgs) Handles PicDianYa.MouseWheel

        If IsOk = False Then Exit Sub
        '电压
        If e.Delta > 0 Then
            电压缩放 = 电压缩放 * 0.9
        ElseIf e.Delta <= 0 Then
            If 电压缩放 < 1 Then
                电压缩放 = 电压缩放 * 1.1
                If 电压缩放 > 1 Then 电压缩放 = 1
            Else
                电压缩放 = 1
            End If
        End If
        电压起始 = Int((1 - 电压缩放) * XuHao)

    End Sub

    '---------------------------------------------------

End Class
