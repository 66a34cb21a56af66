''' <summary>
''' The window opens with Chinese captions, the link's port already in the port list, the connect
''' button ready and the meter command buttons disabled until a meter is connected.
''' </summary>
Public Class StartTests
    Inherits WindowTest

    <Fact>
    Sub OpensInChineseWithThePortsListedAndCommandsDisabled()
        Assert.Equal("电能表测试程序（版本号：2.0.1）", Main.Text)
        Assert.Equal("串口设置", Main.GbChuanKou.Text)
        Assert.Equal("联机", Main.ButChuanKou.Text)
        Assert.True(Main.ButChuanKou.Enabled)
        Assert.True(Main.RbChina.Checked)
        Assert.Contains(Link.Port, Main.CbChuanKou.Items.Cast(Of String)())
        Assert.False(Main.ButShang.Enabled)
        Assert.False(Main.ButDianLiangQingLing.Enabled)
        Assert.False(Main.ButOut.Enabled)
    End Sub
End Class
