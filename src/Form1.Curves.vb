' Handles the curve views and small panels of the main form. It exports the recorded samples to a
' text file and zooms the current and power curves. It steps the current and power axis scale,
' sends a fixed ten-byte frame over the serial port Sp, runs the elapsed-time display and opens
' the price, brightness and axis editing panels. The zoom handlers each keep a per-curve factor
' and derive a start index from it and XuHao. Button7 and Button9 share 电流缩放比例 and rewrite the
' tick labels together with 功率曲线单位 and 电流曲线单位. Many handlers return early while IsOk is False, and
' But升级 is the path that clears IsOk, closes the port and disables the zoom buttons and Timer2
' before calling WriteResourceFile.
Imports System.IO


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the recorded sample arrays as a fixed-width text table in the application folder. 设备类型
    ''' (1, 2 or 3) picks the file name and columns, and RbChina/RbEnglish picks the header
    ''' language. An existing file of the same name is overwritten because the writer opens with
    ''' append set to False.
    ''' </summary>
    Private Sub ButOut_Click(sender As System.Object, e As System.EventArgs) Handles ButOut.Click
        If 设备类型 = 1 Then
            ' Encoding.Default writes with the system's ANSI code page, so the Chinese header is
            ' stored in that code page rather than as UTF-8.
            Wt = New StreamWriter(Application.StartupPath & "\AcMeter.txt", False, System.Text.Encoding.Default)
            ' If neither language button is checked, no header line is written and the file starts
            ' with the first data row.
            If RbChina.Checked = True Then
                ' LSet pads with spaces or truncates to the given width; the Chinese header fields
                ' are padded to 18 characters, while the English header fields and all data fields
                ' use 20.
                Wt.Write(LSet("时间", 18) & LSet("电压(V)", 18) & LSet("电流(A)", 18) & "功率(W)" & vbCrLf)
            ElseIf RbEnglish.Checked = True Then
                Wt.Write(LSet("Time", 20) & LSet("Voltage(V)", 20) & LSet("Current(A)", 20) & "Power(W)" & vbCrLf)
            End If
            ' Rows run from 0 to UBound(ShiJian), so DianYaZhi, DianLiuZhi and GongLvZhi must hold
            ' at least as many elements as ShiJian; for example, ten time stamps need indexes 0 to
            ' 9 in every array.
            For i = 0 To UBound(ShiJian)
                ' The first three fields are padded to 20 characters and the last column is left
                ' unpadded, so "Time" in the header is followed by 16 spaces.
                Wt.Write(LSet(ShiJian(i), 20) & LSet(DianYaZhi(i), 20) & LSet(DianLiuZhi(i), 20) & GongLvZhi(i) & vbCrLf)
            Next
        ElseIf 设备类型 = 2 Then
            Wt = New StreamWriter(Application.StartupPath & "\DcMeter.txt", False, System.Text.Encoding.Default)
            If RbChina.Checked = True Then
                Wt.Write(LSet("时间", 18) & LSet("电压(V)", 18) & LSet("电流(A)", 18) & "功率(W)" & vbCrLf)
            ElseIf RbEnglish.Checked = True Then
                Wt.Write(LSet("Time", 20) & LSet("Voltage(V)", 20) & LSet("Current(A)", 20) & "Power(W)" & vbCrLf)
            End If
            For i = 0 To UBound(ShiJian)
                ' Unlike the other two device types, these values go through ToString and Trim
                ' before padding, so blanks around them do not shift the columns.
                Wt.Write(LSet(ShiJian(i).ToString.Trim, 20) & LSet(DianYaZhi(i).ToString.Trim, 20) & LSet(DianLiuZhi(i).ToString.Trim, 20) & GongLvZhi(i) & vbCrLf)
            Next
        ElseIf 设备类型 = 3 Then
            Wt = New StreamWriter(Application.StartupPath & "\Umeter.txt", False, System.Text.Encoding.Default)
            If RbChina.Checked = True Then
                Wt.Write(LSet("时间", 18) & LSet("电压(V)", 18) & LSet("电流(A)", 18) & LSet("D+(V)", 20) & "D-(V)" & vbCrLf)
            ElseIf RbEnglish.Checked = True Then
                Wt.Write(LSet("Time", 20) & LSet("Voltage(V)", 20) & LSet("Current(A)", 20) & LSet("D+(V)", 20) & "D-(V)" & vbCrLf)
            End If
            For i = 0 To UBound(ShiJian)
                ' Device type 3 writes DJia and DJian as the fourth and fifth columns instead of a
                ' power column.
                Wt.Write(LSet(ShiJian(i), 20) & LSet(DianYaZhi(i), 20) & LSet(DianLiuZhi(i), 20) & LSet(DJia(i), 20) & DJian(i) & vbCrLf)
            Next
        End If
        ' Closing here flushes the buffered text to disk; it relies on one of the three branches
        ' having opened Wt, since no other value of 设备类型 assigns it.
        Wt.Close()
        Wt = Nothing
    End Sub

    ''' <summary>
    ''' Zooms the current curve. A positive wheel delta shrinks 电流缩放 by 10%, and a zero or negative
    ''' delta grows it by 10% with a cap of 1. The start index is then the share of XuHao cut off by
    ''' the zoom.
    ''' </summary>
    Private Sub PicDianLiu_MouseWheel(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PicDianLiu.MouseWheel
        If IsOk = False Then
            Exit Sub
        End If
        If e.Delta > 0 Then
            电流缩放 = 电流缩放 * 0.9
        ElseIf e.Delta <= 0 Then
            ' Worked example: 0.9 grows to 0.99, then to 1.089, which is clamped to 1; a factor
            ' already at or above 1 is reset to exactly 1. With XuHao = 200 and 电流缩放 = 0.9, 电流起始
            ' becomes Int(0.1 × 200) = 20.
            If 电流缩放 < 1 Then
                电流缩放 = 电流缩放 * 1.1
                If 电流缩放 > 1 Then 电流缩放 = 1
            Else
                电流缩放 = 1
            End If
        End If
        电流起始 = Int((1 - 电流缩放) * XuHao)
    End Sub

    ''' <summary>
    ''' Shared by all three picture boxes: focusing the box under the mouse lets it receive
    ''' MouseWheel events, which WinForms delivers to the focused control; the call is late-bound
    ''' because sender is typed Object.
    ''' </summary>
    Private Sub PicGongLv_MouseEnter(sender As Object, e As System.EventArgs) Handles PicGongLv.MouseEnter, PicDianYa.MouseEnter, PicDianLiu.MouseEnter
        sender.Focus()


    End Sub

    ''' <summary>
    ''' Same zoom rule as the current curve, applied to 功率缩放 and 功率起始, so the power curve zooms
    ''' independently of the current curve.
    ''' </summary>
    Private Sub PicGongLv_MouseWheel(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PicGongLv.MouseWheel
        If IsOk = False Then
            Exit Sub
        End If
        If e.Delta > 0 Then
            功率缩放 = 功率缩放 * 0.9
        ElseIf e.Delta <= 0 Then
            If 功率缩放 < 1 Then
                功率缩放 = 功率缩放 * 1.1
                If 功率缩放 > 1 Then 功率缩放 = 1
            Else
                功率缩放 = 1
            End If
        End If
        功率起始 = Int((1 - 功率缩放) * XuHao)
    End Sub


    ''' <summary>
    ''' Steps the current axis one scale up, stopping at 4, and does nothing for device type 3. The
    ''' voltage, current and power label sets 01 to 06 are made visible before the ticks are
    ''' rewritten.
    ''' </summary>
    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        If 设备类型 = 3 Then Exit Sub
        If 电流缩放比例 < 4 Then
            电流缩放比例 += 1
        End If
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

        ' The power ticks of every step are in watts.
        GbGongLv.Text = Replace(GbGongLv.Text, "KW", "W")
        ' At every step the power ticks are 300 times the current ticks, for example a 10 A top
        ' with a 3000 W top. Each curve factor times its top tick is 168: 16.8 × 10 and 0.056 ×
        ' 3000 at step 1, 0.28 × 600 and 0.00093… × 180000 at step 5. Keeping that product when
        ' editing a step keeps the steps consistent with each other.
        If 电流缩放比例 = 1 Then
            LbDianLiu0.Text = "0.0"
            LbDianLiu1.Text = "2.5"
            LbDianLiu2.Text = "5.0"
            LbDianLiu3.Text = "7.5"
            LbDianLiu4.Text = "10.0"
            LbGongLv0.Text = "0"
            LbGongLv1.Text = "750"
            LbGongLv2.Text = "1500"
            LbGongLv3.Text = "2250"
            LbGongLv4.Text = "3000"
            功率曲线单位 = 0.056
            电流曲线单位 = 16.8
        ElseIf 电流缩放比例 = 2 Then
            LbDianLiu0.Text = "0.0"
            LbDianLiu1.Text = "12.5"
            LbDianLiu2.Text = "25.0"
            LbDianLiu3.Text = "37.5"
            LbDianLiu4.Text = "50.0"
            LbGongLv0.Text = "0"
            LbGongLv1.Text = "3750"
            LbGongLv2.Text = "7500"
            LbGongLv3.Text = "11250"
            LbGongLv4.Text = "15000"
            功率曲线单位 = 0.0112
            电流曲线单位 = 3.36
        ElseIf 电流缩放比例 = 3 Then
            LbDianLiu0.Text = "0.0"
            LbDianLiu1.Text = "25.0"
            LbDianLiu2.Text = "50.0"
            LbDianLiu3.Text = "75.0"
            LbDianLiu4.Text = "100.0"
            LbGongLv0.Text = "0"
            LbGongLv1.Text = "7500"
            LbGongLv2.Text = "15000"
            LbGongLv3.Text = "22500"
            LbGongLv4.Text = "30000"
            功率曲线单位 = 0.0056
            电流曲线单位 = 1.68
        ElseIf 电流缩放比例 = 4 Then
            LbDianLiu0.Text = "0.0"
            LbDianLiu1.Text = "75.0"
            LbDianLiu2.Text = "150.0"
            LbDianLiu3.Text = "225.0"
            LbDianLiu4.Text = "300.0"
            LbGongLv0.Text = "0"
            LbGongLv1.Text = "22500"
            LbGongLv2.Text = "45000"
            LbGongLv3.Text = "67500"
            LbGongLv4.Text = "90000"
            功率曲线单位 = 0.0018666666666666666
            电流曲线单位 = 0.56
        ElseIf 电流缩放比例 = 5 Then
            ' Button7 stops incrementing at 4, so this step applies only when 电流缩放比例 already holds
            ' 5 on entry.
            LbDianLiu0.Text = "0.0"
            LbDianLiu1.Text = "150.0"
            LbDianLiu2.Text = "300.0"
            LbDianLiu3.Text = "450.0"
            LbDianLiu4.Text = "600.0"
            LbGongLv0.Text = "0"
            LbGongLv1.Text = "45000"
            LbGongLv2.Text = "90000"
            LbGongLv3.Text = "135000"
            LbGongLv4.Text = "180000"
            功率曲线单位 = 0.0009333333333333333
            电流曲线单位 = 0.28
        End If
    End Sub

    ''' <summary>
    ''' Mirror of Button7: steps the scale down, not below 1, then applies the same label table and
    ''' factors, so any change to the table must be made in both handlers.
    ''' </summary>
    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        If 设备类型 = 3 Then Exit Sub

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

        ' The decrement comes after the labels are made visible, unlike in Button7, but nothing in
        ' between reads the ratio, so the order has no effect.
        If 电流缩放比例 > 1 Then
            电流缩放比例 -= 1
        End If
        GbGongLv.Text = Replace(GbGongLv.Text, "KW", "W")

        If 电流缩放比例 = 1 Then
            LbDianLiu0.Text = "0.0"
            LbDianLiu1.Text = "2.5"
            LbDianLiu2.Text = "5.0"
            LbDianLiu3.Text = "7.5"
            LbDianLiu4.Text = "10.0"
            LbGongLv0.Text = "0"
            LbGongLv1.Text = "750"
            LbGongLv2.Text = "1500"
            LbGongLv3.Text = "2250"
            LbGongLv4.Text = "3000"
            功率曲线单位 = 0.056
            电流曲线单位 = 16.8
        ElseIf 电流缩放比例 = 2 Then
            LbDianLiu0.Text = "0.0"
            LbDianLiu1.Text = "12.5"
            LbDianLiu2.Text = "25.0"
            LbDianLiu3.Text = "37.5"
            LbDianLiu4.Text = "50.0"
            LbGongLv0.Text = "0"
            LbGongLv1.Text = "3750"
            LbGongLv2.Text = "7500"
            LbGongLv3.Text = "11250"
            LbGongLv4.Text = "15000"
            功率曲线单位 = 0.0112
            电流曲线单位 = 3.36
        ElseIf 电流缩放比例 = 3 Then
            LbDianLiu0.Text = "0.0"
            LbDianLiu1.Text = "25.0"
            LbDianLiu2.Text = "50.0"
            LbDianLiu3.Text = "75.0"
            LbDianLiu4.Text = "100.0"
            LbGongLv0.Text = "0"
            LbGongLv1.Text = "7500"
            LbGongLv2.Text = "15000"
            LbGongLv3.Text = "22500"
            LbGongLv4.Text = "30000"
            功率曲线单位 = 0.0056
            电流曲线单位 = 1.68
        ElseIf 电流缩放比例 = 4 Then
            LbDianLiu0.Text = "0.0"
            LbDianLiu1.Text = "75.0"
            LbDianLiu2.Text = "150.0"
            LbDianLiu3.Text = "225.0"
            LbDianLiu4.Text = "300.0"
            LbGongLv0.Text = "0"
            LbGongLv1.Text = "22500"
            LbGongLv2.Text = "45000"
            LbGongLv3.Text = "67500"
            LbGongLv4.Text = "90000"
            功率曲线单位 = 0.0018666666666666666
            电流曲线单位 = 0.56
        ElseIf 电流缩放比例 = 5 Then
            LbDianLiu0.Text = "0.0"
            LbDianLiu1.Text = "150.0"
            LbDianLiu2.Text = "300.0"
            LbDianLiu3.Text = "450.0"
            LbDianLiu4.Text = "600.0"
            LbGongLv0.Text = "0"
            LbGongLv1.Text = "45000"
            LbGongLv2.Text = "90000"
            LbGongLv3.Text = "135000"
            LbGongLv4.Text = "180000"
            功率曲线单位 = 0.0009333333333333333
            电流曲线单位 = 0.28
        End If
    End Sub

    ''' <summary>
    ''' Button form of the current-curve zoom. Button5 multiplies 电流缩放 by 0.9 with no clamp, and
    ''' Button6 grows it by 10% up to 1. Each recomputes 电流起始 from XuHao the same way the wheel
    ''' handler does.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        If IsOk = False Then
            Exit Sub
        End If
        电流缩放 = 电流缩放 * 0.9
        电流起始 = Int((1 - 电流缩放) * XuHao)
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        If IsOk = False Then
            Exit Sub
        End If
        If 电流缩放 < 1 Then
            电流缩放 = 电流缩放 * 1.1
            If 电流缩放 > 1 Then 电流缩放 = 1
        Else
            电流缩放 = 1
        End If
        电流起始 = Int((1 - 电流缩放) * XuHao)
    End Sub

    ''' <summary>
    ''' Sends a ten-byte frame over Sp: three fixed lead bytes, 设备类型, the value 1 and four zero
    ''' bytes, then a check byte. The port is opened on demand if it is closed.
    ''' </summary>
    Private Sub ButDianFeiQingLing_Click(sender As System.Object, e As System.EventArgs) Handles ButDianFeiQingLing.Click
        控制(0) = &HFF
        控制(1) = &H55
        控制(2) = &H11
        控制(3) = 设备类型
        控制(4) = 1
        控制(5) = 0
        控制(6) = 0
        控制(7) = 0
        控制(8) = 0
        控制(9) = 控制(2) + 控制(3) + 控制(4) Xor &H44
        ' The check byte is (控制(2) + 控制(3) + 控制(4)) Xor &H44, because + binds tighter than Xor;
        ' for 设备类型 = 2 that is (&H11 + 2 + 1) Xor &H44 = &H14 Xor &H44 = &H50.
        If Sp.IsOpen = False Then
            Sp.Open()
        End If
        Sp.Write(控制, 0, 10)
        ' Sleep(500) runs on the UI thread, so the form does not respond until it returns.
        Sleep(500)
    End Sub

    ''' <summary>
    ''' Builds and sends exactly the same frame as ButDianFeiQingLing_Click, including the same
    ''' third byte and check byte.
    ''' </summary>
    Private Sub ButErYangHuaTanQingLing_Click(sender As System.Object, e As System.EventArgs) Handles ButErYangHuaTanQingLing.Click
        控制(0) = &HFF
        控制(1) = &H55
        控制(2) = &H11
        控制(3) = 设备类型
        控制(4) = 1
        控制(5) = 0
        控制(6) = 0
        控制(7) = 0
        控制(8) = 0
        控制(9) = 控制(2) + 控制(3) + 控制(4) Xor &H44
        If Sp.IsOpen = False Then
            Sp.Open()
        End If
        Sp.Write(控制, 0, 10)
        Sleep(500)
    End Sub

    ''' <summary>
    ''' Opens the price panel seeded from 电价, and does nothing if the panel is already visible, so
    ''' an edit in progress is not overwritten. Assigning a NumericUpDown Value outside its Minimum
    ''' to Maximum range throws ArgumentOutOfRangeException, so 电价 must lie within NDianJia's range.
    ''' </summary>
    Private Sub LbZhiLiuDianJiaSheZhi_Click(sender As System.Object, e As System.EventArgs) Handles LbZhiLiuDianJiaSheZhi.Click
        If IsOk = False Then
            Exit Sub
        End If
        If GbDianJia.Visible = False Then
            NDianJia.Value = 电价
            GbDianJia.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Hover highlight: white on enter and IndianRed on leave, both skipped while IsOk is False, so
    ''' the label keeps its colour until the form is ready.
    ''' </summary>
    Private Sub LbDianJiaSheZhi_MouseEnter(sender As System.Object, e As System.EventArgs) Handles LbDianJiaSheZhi.MouseEnter
        If IsOk = False Then
            Exit Sub
        End If
        LbDianJiaSheZhi.ForeColor = Color.White
    End Sub

    Private Sub LbDianJiaSheZhi_MouseLeave(sender As System.Object, e As System.EventArgs) Handles LbDianJiaSheZhi.MouseLeave
        If IsOk = False Then
            Exit Sub
        End If
        LbDianJiaSheZhi.ForeColor = Color.IndianRed
    End Sub

    ''' <summary>
    ''' Same behaviour as LbZhiLiuDianJiaSheZhi_Click: both labels open the same panel with the same
    ''' value.
    ''' </summary>
    Private Sub LbDianJiaSheZhi_Click(sender As System.Object, e As System.EventArgs) Handles LbDianJiaSheZhi.Click
        If IsOk = False Then
            Exit Sub
        End If
        If GbDianJia.Visible = False Then
            NDianJia.Value = 电价
            GbDianJia.Visible = True
        End If
    End Sub

    Private Sub LbZhiLiuDianJiaSheZhi_MouseEnter(sender As System.Object, e As System.EventArgs) Handles LbZhiLiuDianJiaSheZhi.MouseEnter
        If IsOk = False Then
            Exit Sub
        End If
        LbZhiLiuDianJiaSheZhi.ForeColor = Color.White
    End Sub

    Private Sub LbZhiLiuDianJiaSheZhi_MouseLeave(sender As System.Object, e As System.EventArgs) Handles LbZhiLiuDianJiaSheZhi.MouseLeave
        If IsOk = False Then
            Exit Sub
        End If
        LbZhiLiuDianJiaSheZhi.ForeColor = Color.IndianRed
    End Sub

    Private Sub LbZhiLiuDianJiaSheZhi_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles LbZhiLiuDianJiaSheZhi.MouseMove


    End Sub

    Private Sub PicDianYa_Click(sender As System.Object, e As System.EventArgs) Handles PicDianYa.Click


    End Sub


    ''' <summary>
    ''' Counts ticks in 计时 while 是否计时 is True and shows them as hours:minutes:seconds, treating each
    ''' tick as one second. Integer division and Mod split the count; for example, 3725 gives
    ''' 3725\60\60 = 1, (3725\60) Mod 60 = 2 and 3725 Mod 60 = 5, shown as 01：02：05.
    ''' </summary>
    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        If 是否计时 = True Then
            计时 = 计时 + 1
            时 = 计时 \ 60 \ 60
            分 = 计时 \ 60 Mod 60
            秒 = 计时 Mod 60

            ' Hours are not wrapped, so past 99 the "00" format shows three digits; the label is
            ' not updated if neither language button is checked.
            If RbChina.Checked = True Then
                LbZhiLiuJiShi.Text = "计      时：" & Format(时, "00") & "：" & Format(分, "00") & "：" & Format(秒, "00")
            ElseIf RbEnglish.Checked = True Then
                LbZhiLiuJiShi.Text = "Time：" & Format(时, "00") & "：" & Format(分, "00") & "：" & Format(秒, "00")
            End If

        End If
    End Sub


    ''' <summary>
    ''' Opens the brightness panel preloaded with the stored value for the current 设备类型 and disables
    ''' GbZhiLing while the panel is shown. LbUsbLiangDu_Click and LbLiangDu_Click do the same, so
    ''' the three labels are interchangeable entry points. The NumericUpDown range rule applies to
    ''' NBeiGuang as well.
    ''' </summary>
    Private Sub LbZhiLiuLiangDu_Click(sender As System.Object, e As System.EventArgs) Handles LbZhiLiuLiangDu.Click
        If IsOk = False Then
            Exit Sub
        End If
        If 设备类型 = 1 Then
            NBeiGuang.Value = JiaoLiuBeiGuang
        ElseIf 设备类型 = 2 Then
            NBeiGuang.Value = ZhiLiuBeiGuang
        ElseIf 设备类型 = 3 Then
            NBeiGuang.Value = UsbBeiGuang
        End If
        GbZhiLing.Enabled = False
        GbBeiGuang.Visible = True
    End Sub

    ''' <summary>
    ''' These brightness labels go back to Aquamarine on leave rather than IndianRed.
    ''' </summary>
    Private Sub LbZhiLiuLiangDu_MouseEnter(sender As System.Object, e As System.EventArgs) Handles LbZhiLiuLiangDu.MouseEnter
        If IsOk = False Then
            Exit Sub
        End If
        LbZhiLiuLiangDu.ForeColor = Color.White
    End Sub

    Private Sub LbZhiLiuLiangDu_MouseLeave(sender As System.Object, e As System.EventArgs) Handles LbZhiLiuLiangDu.MouseLeave
        If IsOk = False Then
            Exit Sub
        End If
        LbZhiLiuLiangDu.ForeColor = Color.Aquamarine
    End Sub

    Private Sub LbUsbLiangDu_Click(sender As System.Object, e As System.EventArgs) Handles LbUsbLiangDu.Click
        If IsOk = False Then
            Exit Sub
        End If
        If 设备类型 = 1 Then
            NBeiGuang.Value = JiaoLiuBeiGuang
        ElseIf 设备类型 = 2 Then
            NBeiGuang.Value = ZhiLiuBeiGuang
        ElseIf 设备类型 = 3 Then
            NBeiGuang.Value = UsbBeiGuang
        End If
        GbZhiLing.Enabled = False
        GbBeiGuang.Visible = True
    End Sub

    Private Sub LbLiangDu_Click(sender As System.Object, e As System.EventArgs) Handles LbLiangDu.Click
        If IsOk = False Then
            Exit Sub
        End If
        If 设备类型 = 1 Then
            NBeiGuang.Value = JiaoLiuBeiGuang
        ElseIf 设备类型 = 2 Then
            NBeiGuang.Value = ZhiLiuBeiGuang
        ElseIf 设备类型 = 3 Then
            NBeiGuang.Value = UsbBeiGuang
        End If
        GbZhiLing.Enabled = False
        GbBeiGuang.Visible = True
    End Sub

    Private Sub LbLiangDu_MouseEnter(sender As System.Object, e As System.EventArgs) Handles LbLiangDu.MouseEnter
        If IsOk = False Then
            Exit Sub
        End If
        LbLiangDu.ForeColor = Color.White
    End Sub

    Private Sub LbLiangDu_MouseLeave(sender As System.Object, e As System.EventArgs) Handles LbLiangDu.MouseLeave
        If IsOk = False Then
            Exit Sub
        End If
        LbLiangDu.ForeColor = Color.Aquamarine
    End Sub

    Private Sub LbUsbLiangDu_MouseEnter(sender As System.Object, e As System.EventArgs) Handles LbUsbLiangDu.MouseEnter
        If IsOk = False Then
            Exit Sub
        End If
        LbUsbLiangDu.ForeColor = Color.White
    End Sub

    Private Sub LbUsbLiangDu_MouseLeave(sender As System.Object, e As System.EventArgs) Handles LbUsbLiangDu.MouseLeave
        If IsOk = False Then
            Exit Sub
        End If
        LbUsbLiangDu.ForeColor = Color.Aquamarine
    End Sub


    ''' <summary>
    ''' Takes the form offline before calling WriteResourceFile. When the connect button shows its
    ''' disconnect caption, the port buffers are discarded and the port is closed. The caption is
    ''' switched back, IsOk and 初始化 are cleared, 指令禁止 is called, and the zoom buttons and Timer2 are
    ''' disabled.
    ''' </summary>
    Private Sub But升级_Click(sender As System.Object, e As System.EventArgs) Handles But升级.Click


        ' Disabling the button first stops a second click from starting another run; it is
        ' re-enabled at the end on both the success and the error path, because Exit Try only
        ' leaves the Try block.
        But升级.Enabled = False
        If ButChuanKou.Text = "断开" Or ButChuanKou.Text = "Break Off" Then
            ' Any exception during the disconnect is discarded, and execution continues to
            ' WriteResourceFile regardless.
            Try
                If Sp.IsOpen Then
                    Sp.DiscardOutBuffer()
                    Sp.DiscardInBuffer()
                    Sp.Close()
                End If
                If ButChuanKou.Text = "断开" Then
                    ButChuanKou.Text = "联机"
                ElseIf ButChuanKou.Text = "Break Off" Then
                    ButChuanKou.Text = "Connect"
                End If
                IsOk = False
                初始化 = False

                指令禁止()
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


        ' Errors from WriteResourceFile are shown in a message box instead of propagating out of
        ' the click handler.
        Try
            WriteResourceFile()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Try
        End Try
        But升级.Enabled = True



    End Sub


    ''' <summary>
    ''' Opens the voltage axis editor only when the connect button does not show 联机 or Connect,
    ''' seeding Nd电压坐标 from the top tick with Val; for example, "300.0" gives 300.
    ''' </summary>
    Private Sub LbDianYa4_Click(sender As System.Object, e As System.EventArgs) Handles LbDianYa4.Click
        If ButChuanKou.Text = "联机" Or ButChuanKou.Text = "Connect" Then
            Exit Sub
        End If
        If Gb电压坐标.Visible = False Then
            Nd电压坐标.Value = Val(LbDianYa4.Text)
            Gb电压坐标.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Applies a typed voltage maximum. Blank input just restores the label, and non-numeric or
    ''' negative input shows a message and leaves the text box visible for correction. Otherwise the
    ''' ticks become quarters of the value.
    ''' </summary>
    Private Sub Txt电压_LostFocus(sender As System.Object, e As System.EventArgs) Handles Txt电压.LostFocus
        If Txt电压.Text.Trim = "" Then
            Txt电压.Visible = False
            LbDianYa4.Visible = True
        ElseIf IsNumeric(Txt电压.Text) = False Then
            MsgBox("参数只能为纯数字")
            Exit Sub
        ElseIf Val(Txt电压.Text) < 0 Then
            MsgBox("参数只能为正数")
            Exit Sub
        Else
            LbDianYa0.Text = "0.0"
            ' Worked example: "30" gives 7.5, 15.0, 22.5 and 30.0, and "0" is accepted and sets
            ' every tick to 0.0. The division converts the text implicitly while the top tick uses
            ' Val, and Math.Round with one digit uses banker's rounding by default.
            LbDianYa1.Text = Format(Math.Round((Txt电压.Text) / 4, 1), "0.0")
            LbDianYa2.Text = Format(Math.Round(((Txt电压.Text) / 4) * 2, 1), "0.0")
            LbDianYa3.Text = Format(Math.Round(((Txt电压.Text) / 4) * 3, 1), "0.0")
            LbDianYa4.Text = Format(Val(Txt电压.Text), "0.0")
            Txt电压.Visible = False
            LbDianYa4.Visible = True
        End If
    End Sub


    Private Sub Txt电压_TextChanged(sender As System.Object, e As System.EventArgs) Handles Txt电压.TextChanged

    End Sub

    ''' <summary>
    ''' Current-axis counterpart of LbDianYa4_Click, seeding Nd电流坐标 from LbDianLiu4 under the same
    ''' connection check.
    ''' </summary>
    Private Sub LbDianLiu4_Click(sender As System.Object, e As System.EventArgs) Handles LbDianLiu4.Click
        If ButChuanKou.Text = "联机" Or ButChuanKou.Text = "Connect" Then
            Exit Sub
        End If
        If Gb电流坐标.Visible = False Then
            Nd电流坐标.Value = Val(LbDianLiu4.Text)
            Gb电流坐标.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same validation and quarter-step rule as Txt电压_LostFocus, applied to the current ticks. It
    ''' overwrites labels that Button7 and Button9 set but leaves 电流曲线单位 unchanged.
    ''' </summary>
    Private Sub Txt电流_LostFocus(sender As System.Object, e As System.EventArgs) Handles Txt电流.LostFocus
        If Txt电流.Text.Trim = "" Then
            Txt电流.Visible = False
            LbDianLiu4.Visible = True
        ElseIf IsNumeric(Txt电流.Text) = False Then
            MsgBox("参数只能为纯数字")
            Exit Sub
        ElseIf Val(Txt电流.Text) < 0 Then
            MsgBox("参数只能为正数")
            Exit Sub
        Else
            LbDianLiu0.Text = "0.0"
            LbDianLiu1.Text = Format(Math.Round((Txt电流.Text) / 4, 1), "0.0")
            LbDianLiu2.Text = Format(Math.Round(((Txt电流.Text) / 4) * 2, 1), "0.0")
            LbDianLiu3.Text = Format(Math.Round(((Txt电流.Text) / 4) * 3, 1), "0.0")
            LbDianLiu4.Text = Format(Val(Txt电流.Text), "0.0")
            Txt电流.Visible = False
            LbDianLiu4.Visible = True
        End If
    End Sub

    Private Sub Txt电流_TextChanged(sender As System.Object, e As System.EventArgs) Handles Txt电流.TextChanged

    End Sub
End Class
