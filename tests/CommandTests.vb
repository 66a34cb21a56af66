Public Class CommandTests
    Inherits WindowTest

    ''' <summary>
    ''' AC frame: 230.0 V at byte 4, a price of 50 hundredths at byte 17 (the 0.50 the price box
    ''' starts from) and a backlight of 30 at byte 30.
    ''' </summary>
    Private Shared ReadOnly AcFrame As Byte() = MeterLink.Frame(1, 4, 3, 2300, 17, 3, 50, 30, 1, 30)
    ''' <summary>
    ''' DC frame: 12.0 V and 1500 mA; with current flowing, the elapsed time counts.
    ''' </summary>
    Private Shared ReadOnly DcFrame As Byte() = MeterLink.Frame(2, 4, 3, 120, 7, 3, 1500)
    ''' <summary>
    ''' USB frame: 5.00 V and a backlight of 20 at byte 27, the byte the USB layout keeps it in.
    ''' </summary>
    Private Shared ReadOnly UsbFrame As Byte() = MeterLink.Frame(3, 4, 3, 500, 27, 1, 20)

    ''' <summary>A 10-byte command as the program builds it: FF 55 11 kind code 00 b6 b7 b8 check.</summary>
    Private Shared Function Command(ByVal kind As Byte, ByVal code As Byte, ByVal check As Byte, Optional ByVal b6 As Byte = 0, Optional ByVal b7 As Byte = 0, Optional ByVal b8 As Byte = 0) As Byte()
        Return New Byte() {&HFF, &H55, &H11, kind, code, 0, b6, b7, b8, check}
    End Function

    <Fact>
    Sub PageUpSendsTheCodeOfTheMetersKind()
        Link.Connect(Main)
        Link.Feed(Main, AcFrame)
        Main.ButShang.PerformClick()
        ' With no data bytes the check is 17 + 1 + 17 = 35, XOR 0x44; page down on a USB meter
        ' below sends code 52 with kind 3.
        Assert.Equal(Command(1, 17, (17 + 1 + 17) Xor &H44), Link.Command())
        Link.Feed(Main, UsbFrame)
        Main.ButXia.PerformClick()
        Assert.Equal(Command(3, 52, (17 + 3 + 52) Xor &H44), Link.Command())
    End Sub

    <Fact>
    Sub ClearAllSendsCode5AndRestartsTheElapsedTime()
        Link.Connect(Main)
        Link.Feed(Main, DcFrame)
        Pump(1300)
        ' The count must have left zero first, so the zero after the clear shows the clear reset
        ' it.
        Assert.NotEqual(0L, 电能表测试程序.Module1.计时)
        Main.ButQuanBuQingLing.PerformClick()
        Assert.Equal(Command(2, 5, (17 + 2 + 5) Xor &H44), Link.Command())
        Assert.Equal(0L, 电能表测试程序.Module1.计时)
    End Sub

    <Fact>
    Sub SetTurnsRedAndOkTurnsWhite()
        Link.Connect(Main)
        Link.Feed(Main, AcFrame)
        Main.ButSet.PerformClick()
        Assert.Equal(Command(1, 49, (17 + 1 + 49) Xor &H44), Link.Command())
        Assert.Equal(Color.Red, Main.ButSet.ForeColor)
        Main.ButOk.PerformClick()
        Assert.Equal(Command(1, 50, (17 + 1 + 50) Xor &H44), Link.Command())
        Assert.Equal(Color.White, Main.ButSet.ForeColor)
    End Sub

    <Fact>
    Sub BacklightStartsFromTheMetersValueAndSendsTheNewOne()
        Link.Connect(Main)
        Main.RbEnglish.Checked = True
        Link.Feed(Main, UsbFrame)
        Main.ButSheZhiBeiGuang.PerformClick()
        Assert.True(Main.GbBeiGuang.Visible)
        Assert.False(Main.GbZhiLing.Enabled)
        Assert.Equal(20D, Main.NBeiGuang.Value)
        Main.NBeiGuang.Value = 45
        Main.ButBeiGuangOk.PerformClick()
        ' The new level travels in byte 8: 17 + 3 + 33 + 45 = 98, XOR 0x44.
        Assert.Equal(Command(3, 33, (17 + 3 + 33 + 45) Xor &H44, b8:=45), Link.Command())
        Assert.False(Main.GbBeiGuang.Visible)
        Assert.True(Main.GbZhiLing.Enabled)
    End Sub

    <Fact>
    Sub PriceIsSentInHundredthsWithTheCheckTakenMod256()
        Link.Connect(Main)
        Link.Feed(Main, AcFrame)
        Main.ButSheZhiDianJia.PerformClick()
        ' The box opens at the frame's price: 50 hundredths is 0.5.
        Assert.Equal(0.5D, Main.NDianJia.Value)
        Main.NDianJia.Value = 12.34D
        Main.ButDianJiaOk.PerformClick()
        ' 1234 = 0, 4, 210; 17 + 1 + 34 + 0 + 4 + 210 = 266, and 266 Mod 256 = 10.
        Assert.Equal(Command(1, 34, 10 Xor &H44, 0, 4, 210), Link.Command())
        Assert.False(Main.GbDianJia.Visible)
    End Sub

    <Fact>
    Sub SettingLabelsOpenNothingWhileDisconnected()
        ' Clicking these labels while disconnected opens no setting box.
        Raise(Main.LbLiangDu, "OnClick", EventArgs.Empty)
        Raise(Main.LbDianJiaSheZhi, "OnClick", EventArgs.Empty)
        Assert.False(Main.GbBeiGuang.Visible)
        Assert.False(Main.GbDianJia.Visible)
    End Sub

    <Fact>
    Sub GreyTestPanelShows76SendsAcPagesAndOpensThePort()
        Assert.Equal("76", Answer(Sub() Main.Button1.PerformClick()))
        Link.Connect(Main)
        Main.Button2.PerformClick()
        ' These buttons send AC page codes even though no frame was fed.
        Assert.Equal(Command(1, 18, (17 + 1 + 18) Xor &H44), Link.Command())
        Main.Button3.PerformClick()
        Assert.Equal(Command(1, 17, (17 + 1 + 17) Xor &H44), Link.Command())
        ' This click disconnects, so the port is open at the end only through Button4.
        Main.ButChuanKou.PerformClick()
        Main.Button4.PerformClick()
        Assert.True(Main.Sp.IsOpen)
    End Sub
End Class
