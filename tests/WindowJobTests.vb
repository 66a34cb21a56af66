Imports System.IO

Public Class WindowJobTests
    Inherits WindowTest

    ''' <summary>An AC frame: 230.0 V, 1.000 A, 230.0 W.</summary>
    Private Shared ReadOnly AcFrame As Byte() = MeterLink.Frame(1, 4, 3, 2300, 7, 3, 1000, 10, 3, 2300)

    <Fact>
    Sub LanguageSwitchesEveryCaptionAndBack()
        Main.RbEnglish.Checked = True
        Assert.Equal("Electric Energy Meter Test Program（Versin：2.0.1）", Main.Text)
        Assert.Equal("Serial Port Settings", Main.GbChuanKou.Text)
        Assert.Equal("Connect", Main.ButChuanKou.Text)
        Assert.Equal("Exit", Main.ButEnd.Text)
        Main.RbChina.Checked = True
        Assert.Equal("串口设置", Main.GbChuanKou.Text)
        Assert.Equal("联机", Main.ButChuanKou.Text)
        Assert.Equal("退出", Main.ButEnd.Text)
    End Sub

    <Fact>
    Sub ExportWritesOneRowPerSampleBesideTheProgram()
        Link.Connect(Main)
        For k = 1 To 3
            ' Each fed frame adds one sample, so three frames should export three data rows.
            Link.Feed(Main, AcFrame)
        Next
        Main.ButOut.PerformClick()
        ' The export lands in the program's startup directory: one header row plus one row per
        ' sample, so three frames give four lines.
        Dim rows = File.ReadAllLines(Path.Combine(Application.StartupPath, "AcMeter.txt"))
        Assert.Equal(4, rows.Length)
        Assert.StartsWith("时间", rows(0))
        ' Rows are fixed width: the 20-character field starting at index 20, trimmed, must read
        ' 230 in every data row.
        Assert.All(rows.Skip(1), Sub(row) Assert.Equal("230", row.Substring(20, 20).Trim()))
    End Sub

    <Fact>
    Sub AxisTopsRewriteTheTicksAndPowerAbove3000SwitchesToKilowatts()
        ' Before Connect, clicking the top voltage tick must not open the axis editor.
        Raise(Main.LbDianYa4, "OnClick", EventArgs.Empty)
        Assert.False(Main.Gb电压坐标.Visible)
        Link.Connect(Main)
        Raise(Main.LbDianYa4, "OnClick", EventArgs.Empty)
        ' Once connected, the editor opens preset to the current top of 300.
        Assert.Equal(300D, Main.Nd电压坐标.Value)
        Main.Nd电压坐标.Value = 220
        Main.But电压坐标确认.PerformClick()
        ' The five ticks are quarters of the top: 220 / 4 = 55, giving 0, 55, 110, 165 and 220,
        ' each with one decimal.
        Assert.Equal({"0.0", "55.0", "110.0", "165.0", "220.0"}, {Main.LbDianYa0.Text, Main.LbDianYa1.Text, Main.LbDianYa2.Text, Main.LbDianYa3.Text, Main.LbDianYa4.Text})
        Assert.False(Main.Gb电压坐标.Visible)
        Raise(Main.LbGongLv4, "OnClick", EventArgs.Empty)
        ' Above 3000 the power labels switch to kilowatts: 6000 W shows as 6.0, and its first
        ' quarter as 1.5.
        Main.Nd功率坐标.Value = 6000
        Main.But电流确认.PerformClick()
        Assert.Equal("6.0", Main.LbGongLv4.Text)
        Assert.Equal("1.5", Main.LbGongLv1.Text)
        ' Reopening must still show the top in watts, and confirming again must not divide it a
        ' second time.
        Raise(Main.LbGongLv4, "OnClick", EventArgs.Empty)
        Assert.Equal(6000D, Main.Nd功率坐标.Value)
        Main.But电流确认.PerformClick()
        Assert.Equal("6.0", Main.LbGongLv4.Text)
        Main.RbEnglish.Checked = True
        Assert.Equal("Power(Unit：KW)", Main.GbGongLv.Text)
        ' One Button7 step turns the power caption back to watts.
        Main.Button7.PerformClick()
        Assert.Equal("Power(Unit：W)", Main.GbGongLv.Text)
    End Sub

    <Fact>
    Sub WheelAndZoomButtonsMoveTheStartOfTheCurrentCurve()
        Link.Connect(Main)
        For k = 1 To 11
            Link.Feed(Main, AcFrame)
        Next
        ' A wheel notch up over the current curve moves its start from 0 to 1; Button6 lowers it
        ' and Button5 raises it.
        Wheel(Main.PicDianLiu, 120)
        Assert.Equal(1, 电能表测试程序.Module1.电流起始)
        Main.Button6.PerformClick()
        Assert.Equal(0, 电能表测试程序.Module1.电流起始)
        Main.Button5.PerformClick()
        Assert.Equal(1, 电能表测试程序.Module1.电流起始)
        ' After ButChuanKou is pressed a second time, a wheel notch down must leave the start at
        ' 1.
        Main.ButChuanKou.PerformClick()
        Wheel(Main.PicDianLiu, -120)
        Assert.Equal(1, 电能表测试程序.Module1.电流起始)
    End Sub

    <Fact>
    Sub ScaleStepsMoveCurrentAndPowerTicksButNotForUsb()
        Link.Connect(Main)
        Link.Feed(Main, AcFrame)
        ' From the default tops, two Button7 steps give 50.0 and 15000, and one Button9 step
        ' brings them to 10.0 and 3000.
        Main.Button7.PerformClick()
        Main.Button7.PerformClick()
        Assert.Equal("50.0", Main.LbDianLiu4.Text)
        Assert.Equal("15000", Main.LbGongLv4.Text)
        Main.Button9.PerformClick()
        Assert.Equal("10.0", Main.LbDianLiu4.Text)
        Assert.Equal("3000", Main.LbGongLv4.Text)
        ' After a frame whose first field is 3, the case the test name calls USB, Button7 leaves
        ' the current ticks at 10.0.
        Link.Feed(Main, MeterLink.Frame(3, 4, 3, 500))
        Main.Button7.PerformClick()
        Assert.Equal("10.0", Main.LbDianLiu4.Text)
    End Sub

    <Fact>
    Sub EnlargedVoltageCurveFollowsNewSamplesWhileOpen()
        Link.Connect(Main)
        Link.Feed(Main, AcFrame)
        Link.Feed(Main, AcFrame)
        ' Double-clicking opens the enlarged view with no image; the next frame draws one sized to
        ' PictureBox1.
        Raise(Main.PicDianYa, "OnDoubleClick", EventArgs.Empty)
        Assert.True(Main.Gb放大.Visible)
        Assert.Equal("300.0", Main.Lb4.Text)
        Assert.Null(Main.PictureBox1.Image)
        Link.Feed(Main, AcFrame)
        Assert.Equal(Main.PictureBox1.Size, Main.PictureBox1.Image.Size)
        ' Once the view is closed, further frames must leave the same image object in place.
        Main.But放大返回.PerformClick()
        Dim shown = Main.PictureBox1.Image
        Link.Feed(Main, AcFrame)
        Assert.False(Main.Gb放大.Visible)
        Assert.Same(shown, Main.PictureBox1.Image)
    End Sub

    <Fact>
    Sub AboutBoxSpeaksTheCurrentLanguage()
        Assert.Contains("电能表", Answer(Sub() Raise(Main.PicShangBiao, "OnClick", EventArgs.Empty)))
        Main.RbEnglish.Checked = True
        Assert.Contains("watt-hour meter", Answer(Sub() Raise(Main.PicShangBiao, "OnClick", EventArgs.Empty)))
    End Sub

    <Fact>
    Sub ExitEndsTheProgramAndClosingRemovesTheUpdater()
        ' Exiting and closing both end the process, so each runs in a child process that must
        ' print nothing and exit with code 0.
        Assert.Equal("", RunOnItsOwn("end"))
        Dim updater = Path.Combine(Application.StartupPath, "Tp.exe")
        File.WriteAllText(updater, "")
        Assert.Equal("", RunOnItsOwn("close"))
        Assert.False(File.Exists(updater))
    End Sub

    Private Shared Function RunOnItsOwn(ByVal how As String) As String
        Dim start As New ProcessStartInfo("mono", Path.Combine(Application.StartupPath, "Tests.exe") & " " & how) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using program = Process.Start(start)
            ' Standard output is read to its end before the 30-second wait, so a full pipe cannot
            ' stall the child.
            Dim printed = program.StandardOutput.ReadToEnd()
            Assert.True(program.WaitForExit(30000))
            Assert.Equal(0, program.ExitCode)
            Return printed.Trim()
        End Using
    End Function
End Class
