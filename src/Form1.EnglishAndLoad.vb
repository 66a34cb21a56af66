' Switches the form's captions to English, prepares the form when it loads, and cleans up when it
' closes. 英文 rewrites the group, label, button and radio captions, and carries over the connect
' button's state and the power unit from the current text. On load the form resets Du and runs the
' refresh handler. It then fills 控制 with FF 55 followed by eight zero bytes, resets the device
' type and initialization flags, and sets the starting button states and Chinese language. Closing
' deletes Tp.exe from the start-up folder and then ends the process.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub 英文()
        Text = "Electric Energy Meter Test Program（Versin：2.0.1）"

        GbChuanKou.Text = "Serial Port Settings"
        GbLeiXing.Text = "Device Type"
        GbYuYan.Text = "Language"
        ' The connect button's caption shows its state, so only its two known Chinese captions are
        ' mapped. Any other text, such as a caption already in English, is left unchanged.
        If ButChuanKou.Text = "断开" Then
            ButChuanKou.Text = "Break Off"
        ElseIf ButChuanKou.Text = "联机" Then
            ButChuanKou.Text = "Connect"
        End If
        ButShuaXin.Text = "Refresh"
        LbJiaoLiu.Text = "AC"
        LbZhiLiu.Text = "DC"
        LbUsb.Text = "USB"
        GbShengJi.Text = "Update"
        But升级.Text = "Update"


        RbChina.Text = "Chinese"
        RbEnglish.Text = "English"


        GbDianYa.Text = "Voltage(Unit：V)"
        GbDianLiu.Text = "Current(Unit：A)"
        ' The power unit is read back from the current caption so that switching language keeps
        ' the unit shown. A caption containing "KW" stays in kilowatts; anything else becomes
        ' watts.
        If InStr(GbGongLv.Text, "KW") > 0 Then
            GbGongLv.Text = "Power(Unit：KW)"
        Else
            GbGongLv.Text = "Power(Unit：W)"
        End If
        GBJiaoLiu.Text = "AC Parameters"
        LbDianYa.Text = "Voltage："
        LbDianLiu.Text = "Current："
        LbGongLv.Text = "Power："
        LbGongLvYinSu.Text = "Power Factor："
        LbLeiJiDianLiang.Text = "Electricity："
        LbErYangHuaTan.Text = "Carbon Dioxide："
        LbLeiJiDianFei.Text = "Electricty Charge："
        LbJiaoLiuPinLv.Text = "AC Freq："
        LbJiNeiWenDu.Text = "Internal Temperature："
        LbDianJiaSheZhi.Text = "Elec.price Setting："
        LbLiangDu.Text = "BL Seting："


        GBZhiLiu.Text = "DC Parameters"
        LbZhiLiuDianYa.Text = "Voltage："
        LbZhiLiuDianLiu.Text = "Current："
        LbZhiLiuGongLv.Text = "Power："
        LbZhiLiuLeiJiRongLiang.Text = "Cumulative Capacity："
        LbZhiLiuLeiJiDianLiang.Text = "Electricity："
        LbZhiLiuErYangHuaTan.Text = "Carbon Dioxide："
        LbZhiLiuLeiJiDianFei.Text = "Electricty Charge："
        LbZhiLiuJiShi.Text = "Time："
        LbZhiLiuJiNeiWenDu.Text = "Internal Temperature："
        LbZhiLiuDianJiaSheZhi.Text = "Elec.price Setting："
        LbZhiLiuLiangDu.Text = "BL Seting："


        GbUsb.Text = "USB Parameters"
        LbUSBDianYa.Text = "Voltage："
        LbUSBDianLiu.Text = "Current："
        LbUSBGongLv.Text = "Power："
        LbUSBLeiJiRongLiang.Text = "Cumulative Capacity："
        LbUSBLeiJiDianLiang.Text = "Electricity："
        LbUSBDJia.Text = "USB_D+："
        LbUSBDJian.Text = "USB_D-："
        LbUSBJiShi.Text = "Time："
        LbUSBJiNeiWenDu.Text = "Internal Temperature："
        LbUsbLiangDu.Text = "BL Seting："


        GbZhiLing.Text = "Command"
        ButDianLiangQingLing.Text = "Electric Reset"
        ButRongLiangQingLing.Text = "Capacity Reset"
        ButShiJianQingLing.Text = "Time Reset"
        ButQuanBuQingLing.Text = "All Reset"
        ButErYangHuaTanQingLing.Text = "Carbon Dioxide Reset"
        ButDianFeiQingLing.Text = "Electricity Fees Reset"
        ButSheZhiBeiGuang.Text = "Setting Backlight"
        ButSheZhiDianJia.Text = "Elec.price Setting"
        ButXuanZhuan.Text = "Rotating Screen"

        GbBeiGuang.Text = "Backlight Setting"
        ButBeiGuangOk.Text = "Ok"
        ButBeiGuangExit.Text = "Return"
        LbBeiGuang.Text = "0：Long Black；60：Long Bright"

        GbDianJia.Text = "Elec.price Setting"
        ButDianJiaOk.Text = "Ok"
        ButDianJiaExit.Text = "Return"
        ButEnd.Text = "Exit"
        ButOut.Text = "Exported"
        ButSet.Text = "Setup"
        ButOk.Text = "Enter"
    End Sub
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The path is built by plain string concatenation, so it assumes StartupPath has no
        ' trailing separator.
        Dim StrMyFilePath As String = Application.StartupPath + "\Tp.exe"
        ' The file is deleted only when it exists, so closing without it does nothing extra. The
        ' End statement after this stops the whole application at once.
        If My.Computer.FileSystem.FileExists(StrMyFilePath) Then
            My.Computer.FileSystem.DeleteFile(StrMyFilePath)
        End If
        End
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Leaves Du with a single element at index 0 and drops any earlier contents.
        ReDim Du(0)
        ' Calls the refresh click handler directly with Nothing for both arguments, so that
        ' handler must not rely on sender or e.
        ButShuaXin_Click(Nothing, Nothing)

        控制(0) = &HFF
        控制(1) = &H55
        控制(2) = &H0
        控制(3) = &H0
        控制(4) = &H0
        控制(5) = &H0
        控制(6) = &H0
        控制(7) = &H0
        控制(8) = &H0
        控制(9) = &H0

        设备类型 = 0
        初始化 = False
        指令禁止()
        ' These two buttons are enabled after 指令禁止, so they end up enabled whatever that call did
        ' to them.
        ButChuanKou.Enabled = True
        ButShuaXin.Enabled = True
        RbChina.Checked = True
        中文()
        ' IsOk is cleared as the last step of every load.
        IsOk = False
    End Sub
End Class
