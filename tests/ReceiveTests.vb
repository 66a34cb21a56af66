Public Class ReceiveTests
    ''' <summary>An AC frame: 230.0 V, 1.000 A, the given power, 12.34 kWh, price 0.50, 50 Hz, PF 0.95, 25 ℃.</summary>
    Private Shared Function Ac(ByVal watts As Long) As Byte()
        Return MeterLink.Frame(1, 4, 3, 2300, 7, 3, 1000, 10, 3, watts * 10, 13, 4, 1234, 17, 3, 50, 20, 2, 500, 22, 2, 950, 24, 2, 25)
    End Function

    ''' <summary>A DC frame: 12.0 V, the given current, 1.23 Ah, 10.00 kWh, price 0.50.</summary>
    Private Shared Function Dc(ByVal milliamps As Long) As Byte()
        Return MeterLink.Frame(2, 4, 3, 120, 7, 3, milliamps, 10, 3, 123, 13, 4, 1000, 17, 3, 50, 24, 2, 25)
    End Function

    ''' <summary>A USB frame: 5.00 V, 2.00 A, D+ 2.70 V, D- 2.50 V, timer 01:02:03.</summary>
    Private Shared Function Usb() As Byte()
        Return MeterLink.Frame(3, 4, 3, 500, 7, 3, 200, 10, 3, 1234, 13, 4, 1000, 17, 2, 270, 19, 2, 250, 21, 2, 25, 23, 2, 1, 25, 1, 2, 26, 1, 3)
    End Function

    <Fact>
    Sub RefreshListsTheMetersPort()
        Dim main = Open()
        Assert.DoesNotContain(MeterLink.Port, main.CbChuanKou.Items.Cast(Of String)())
        Using link As New MeterLink()
            main.ButShuaXin.PerformClick()
            Assert.Contains(MeterLink.Port, main.CbChuanKou.Items.Cast(Of String)())
        End Using
        Shut(main)
    End Sub

    <Fact>
    Sub ConnectWithoutAPortNameDoesNothing()
        Dim main = Open()
        main.CbChuanKou.Text = " "
        main.ButChuanKou.PerformClick()
        Assert.Equal("联机", main.ButChuanKou.Text)
        Assert.False(main.Sp.IsOpen)
        Shut(main)
    End Sub

    <Fact>
    Sub DisconnectsAfterALanguageSwitch()
        Dim main = Open()
        Using link As New MeterLink()
            link.Connect(main)
            Assert.Equal("断开", main.ButChuanKou.Text)
            main.RbEnglish.Checked = True
            Assert.Equal("Break Off", main.ButChuanKou.Text)
            main.ButChuanKou.PerformClick()
            Assert.Equal("Connect", main.ButChuanKou.Text)
            Assert.False(main.Sp.IsOpen)
        End Using
        Shut(main)
    End Sub

    <Fact>
    Sub AcFramesShowReadingsAndDrawFromTheThirdFrame()
        Dim main = Open()
        Using link As New MeterLink()
            link.Connect(main)
            link.Feed(main, Ac(230))
            Assert.Equal("电      压：230.0V", main.LbDianYa.Text)
            Assert.Equal("电      流：1.000A", main.LbDianLiu.Text)
            Assert.Equal("功      率：230.0W", main.LbGongLv.Text)
            Assert.Equal("累计电量：12.34度", main.LbLeiJiDianLiang.Text)
            Assert.Equal("电价设置：0.50元", main.LbDianJiaSheZhi.Text)
            Assert.Equal("累计电费：6.17元", main.LbLeiJiDianFei.Text)
            Assert.True(main.ButShang.Enabled)
            Assert.True(main.LbDianYa06.Visible)
            link.Feed(main, Ac(230))
            Assert.Null(main.PicDianYa.Image)
            link.Feed(main, Ac(230))
            Assert.NotNull(main.PicDianYa.Image)
            Assert.NotNull(main.PicGongLv.Image)
        End Using
        Shut(main)
    End Sub

    <Fact>
    Sub AcPowerAbove3000IsPlottedInKilowattsSampleBySampleWhileZoomed()
        Dim main = Open()
        Using link As New MeterLink()
            link.Connect(main)
            link.Feed(main, Ac(1000))
            link.Feed(main, Ac(4000))
            For k = 3 To 11
                link.Feed(main, Ac(1000))
            Next
            Wheel(main.PicGongLv, 120)
            link.Feed(main, Ac(1000))
            ' The window now starts at the 4000 W sample: 4.0 on the 3000.0 scale, then 1000 W.
            Assert.Equal(210, main.GongLvXianShi(0).Y)
            Assert.Equal(141, main.GongLvXianShi(1).Y)
        End Using
        Shut(main)
    End Sub

    <Fact>
    Sub DcFramesShowReadingsAndCountTimeWhileCurrentFlows()
        Dim main = Open()
        Using link As New MeterLink()
            link.Connect(main)
            link.Feed(main, Dc(1500))
            Assert.True(main.GBZhiLiu.Visible)
            Assert.Equal("电      压：12.0V", main.LbZhiLiuDianYa.Text)
            Assert.Equal("功      率：18.0W", main.LbZhiLiuGongLv.Text)
            Assert.Equal("累计容量：1.230Ah", main.LbZhiLiuLeiJiRongLiang.Text)
            Pump(1300)
            Assert.Equal("计      时：00：00：01", main.LbZhiLiuJiShi.Text)
            link.Feed(main, Dc(0))
            Pump(1300)
            Assert.Equal("计      时：00：00：01", main.LbZhiLiuJiShi.Text)
        End Using
        Shut(main)
    End Sub

    <Fact>
    Sub UsbFramesShowReadingsAndKeepAZoomedCurveInsideThePicture()
        Dim main = Open()
        Using link As New MeterLink()
            link.Connect(main)
            For k = 1 To 11
                link.Feed(main, Usb())
            Next
            Assert.True(main.GbUsb.Visible)
            Assert.Equal("30.0", main.LbDianYa4.Text)
            Assert.Equal("电      压：5.000V", main.LbUSBDianYa.Text)
            Assert.Equal("功      率：10.0W", main.LbUSBGongLv.Text)
            Assert.Equal("USB_D+：2.70V", main.LbUSBDJia.Text)
            Assert.Equal("USB_D-：2.50V", main.LbUSBDJian.Text)
            Assert.Equal("计      时：01：02：03", main.LbUSBJiShi.Text)
            Wheel(main.PicDianYa, 120)
            link.Feed(main, Usb())
            Assert.Equal(300, main.DianYaXianShi(main.DianYaXianShi.Length - 1).X)
        End Using
        Shut(main)
    End Sub
End Class
