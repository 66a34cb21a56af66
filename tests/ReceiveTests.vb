''' <summary>
''' Each test feeds frames from Ac, Dc or Usb into the window through the link and checks the
''' labels, group boxes and plotted points they produce. Feed raises DataReceived on the test thread
''' only after the whole frame waits at the program's end, so the assertions that follow see that
''' frame handled. Other tests cover the port list and connect and disconnect by the connect button.
''' </summary>
Public Class ReceiveTests
    Inherits WindowTest

    ''' <summary>An AC frame: 230.0 V, 1.000 A, the given power, 12.34 kWh, price 0.50, 50 Hz, PF 0.95, 25 ℃.</summary>
    Private Shared Function Ac(ByVal watts As Long) As Byte()
        ' Power goes in tenths of a watt, so Ac(230) shows 230.0W.
        Return MeterLink.Frame(1, 4, 3, 2300, 7, 3, 1000, 10, 3, watts * 10, 13, 4, 1234, 17, 3, 50, 20, 2, 500, 22, 2, 950, 24, 2, 25)
    End Function

    ''' <summary>A DC frame: 12.0 V, the given current, 1.23 Ah, 10.00 kWh, price 0.50.</summary>
    Private Shared Function Dc(ByVal milliamps As Long) As Byte()
        ' The current is in milliamps: Dc(1500) gives 12.0 V × 1.5 A = 18.0 W, and Dc(0) stops the
        ' timer.
        Return MeterLink.Frame(2, 4, 3, 120, 7, 3, milliamps, 10, 3, 123, 13, 4, 1000, 17, 3, 50, 24, 2, 25)
    End Function

    ''' <summary>A USB frame: 5.00 V, 2.00 A, D+ 2.70 V, D- 2.50 V, timer 01:02:03.</summary>
    Private Shared Function Usb() As Byte()
        ' The timer is split into hours at bytes 23–24, minutes at 25 and seconds at 26.
        Return MeterLink.Frame(3, 4, 3, 500, 7, 3, 200, 10, 3, 1234, 13, 4, 1000, 17, 2, 270, 19, 2, 250, 21, 2, 25, 23, 2, 1, 25, 1, 2, 26, 1, 3)
    End Function

    <Fact>
    Sub RefreshListsANewPort()
        ' Port 8 is made after the window listed its ports, so only the refresh can show it.
        Using other As New MeterLink(8)
            Assert.DoesNotContain(other.Port, Main.CbChuanKou.Items.Cast(Of String)())
            Main.ButShuaXin.PerformClick()
            Assert.Contains(other.Port, Main.CbChuanKou.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Sub ConnectWithoutAPortNameOrToAMissingPortStaysDisconnected()
        ' A blank name stays disconnected without an answer; a port that does not exist gives one,
        ' and the button stays ready with Button5 and Timer2 off.
        Main.CbChuanKou.Text = " "
        Main.ButChuanKou.PerformClick()
        Assert.Equal("联机", Main.ButChuanKou.Text)
        Assert.False(Main.Sp.IsOpen)
        Main.CbChuanKou.Text = "/dev/ttyUSB99"
        Assert.NotNull(Answer(Sub() Main.ButChuanKou.PerformClick()))
        Assert.Equal("联机", Main.ButChuanKou.Text)
        Assert.True(Main.ButChuanKou.Enabled)
        Assert.False(Main.Button5.Enabled)
        Assert.False(Main.Timer2.Enabled)
    End Sub

    <Fact>
    Sub DisconnectsAfterALanguageSwitch()
        Link.Connect(Main)
        ' The button's caption follows the chosen language, and the click still disconnects.
        Assert.Equal("断开", Main.ButChuanKou.Text)
        Main.RbEnglish.Checked = True
        Assert.Equal("Break Off", Main.ButChuanKou.Text)
        Main.ButChuanKou.PerformClick()
        Assert.Equal("Connect", Main.ButChuanKou.Text)
        Assert.False(Main.Sp.IsOpen)
    End Sub

    <Fact>
    Sub AcFramesShowReadingsAndDrawFromTheThirdFrame()
        Link.Connect(Main)
        Link.Feed(Main, Ac(230))
        Assert.Equal("电      压：230.0V", Main.LbDianYa.Text)
        Assert.Equal("电      流：1.000A", Main.LbDianLiu.Text)
        Assert.Equal("功      率：230.0W", Main.LbGongLv.Text)
        Assert.Equal("累计电量：12.34度", Main.LbLeiJiDianLiang.Text)
        Assert.Equal("电价设置：0.50元", Main.LbDianJiaSheZhi.Text)
        ' The fee is 12.34 kWh × 0.50 = 6.17.
        Assert.Equal("累计电费：6.17元", Main.LbLeiJiDianFei.Text)
        Assert.True(Main.ButShang.Enabled)
        Assert.True(Main.LbDianYa06.Visible)
        Link.Feed(Main, Ac(230))
        ' Two frames are not yet enough to draw; the third draws the voltage and power curves.
        Assert.Null(Main.PicDianYa.Image)
        Link.Feed(Main, Ac(230))
        Assert.NotNull(Main.PicDianYa.Image)
        Assert.NotNull(Main.PicGongLv.Image)
    End Sub

    <Fact>
    Sub AcPowerAbove3000IsPlottedInKilowattsSampleBySampleWhileZoomed()
        Link.Connect(Main)
        Link.Feed(Main, Ac(1000))
        Link.Feed(Main, Ac(4000))
        ' One 1000 W sample, then the 4000 W sample, then nine more at 1000 W; the frame after the
        ' wheel makes twelve.
        For k = 3 To 11
            Link.Feed(Main, Ac(1000))
        Next
        Wheel(Main.PicGongLv, 120)
        Link.Feed(Main, Ac(1000))
        ' The window now starts at the 4000 W sample: 4.0 on the 3000.0 scale, then 1000 W.
        Assert.Equal(210, Main.GongLvXianShi(0).Y)
        Assert.Equal(141, Main.GongLvXianShi(1).Y)
    End Sub

    <Fact>
    Sub DcFramesShowReadingsAndCountTimeWhileCurrentFlows()
        Link.Connect(Main)
        Link.Feed(Main, Dc(1500))
        Assert.True(Main.GBZhiLiu.Visible)
        Assert.Equal("电      压：12.0V", Main.LbZhiLiuDianYa.Text)
        Assert.Equal("功      率：18.0W", Main.LbZhiLiuGongLv.Text)
        Assert.Equal("累计容量：1.230Ah", Main.LbZhiLiuLeiJiRongLiang.Text)
        Pump(1300)
        ' 1.3 s with current flowing moves the timer one second; with zero current it stays there.
        Assert.Equal("计      时：00：00：01", Main.LbZhiLiuJiShi.Text)
        Link.Feed(Main, Dc(0))
        Pump(1300)
        Assert.Equal("计      时：00：00：01", Main.LbZhiLiuJiShi.Text)
    End Sub

    <Fact>
    Sub UsbFramesShowReadingsAndKeepAZoomedCurveInsideThePicture()
        Link.Connect(Main)
        For k = 1 To 11
            Link.Feed(Main, Usb())
        Next
        Assert.True(Main.GbUsb.Visible)
        Assert.Equal("30.0", Main.LbDianYa4.Text)
        Assert.Equal("电      压：5.000V", Main.LbUSBDianYa.Text)
        ' 5.00 V × 2.00 A gives 10.0 W.
        Assert.Equal("功      率：10.0W", Main.LbUSBGongLv.Text)
        Assert.Equal("USB_D+：2.70V", Main.LbUSBDJia.Text)
        Assert.Equal("USB_D-：2.50V", Main.LbUSBDJian.Text)
        Assert.Equal("计      时：01：02：03", Main.LbUSBJiShi.Text)
        Wheel(Main.PicDianYa, 120)
        Link.Feed(Main, Usb())
        Assert.Equal(11, Main.DianYaXianShi.Length)
        ' After the wheel the curve keeps 11 points, and the last sits at X 300, still inside the
        ' picture.
        Assert.Equal(300, Main.DianYaXianShi(10).X)
    End Sub
End Class
