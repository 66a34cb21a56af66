Public Class StartTests
    <Fact>
    Sub OpensInChineseWithCommandsDisabledUntilDataArrives()
        Dim main = Open()
        Try
            Assert.Equal("电能表测试程序（版本号：2.0.1）", main.Text)
            Assert.Equal("串口设置", main.GbChuanKou.Text)
            Assert.Equal("联机", main.ButChuanKou.Text)
            Assert.True(main.ButChuanKou.Enabled)
            Assert.True(main.RbChina.Checked)
            Assert.False(main.ButShang.Enabled)
            Assert.False(main.ButDianLiangQingLing.Enabled)
            Assert.False(main.ButOut.Enabled)
        Finally
            Shut(main)
        End Try
    End Sub
End Class
