Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Sp = New System.IO.Ports.SerialPort(Me.components)
        Me.T1 = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.T2 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GbChuanKou = New System.Windows.Forms.GroupBox()
        Me.ButShuaXin = New System.Windows.Forms.Button()
        Me.ButChuanKou = New System.Windows.Forms.Button()
        Me.CbChuanKou = New System.Windows.Forms.ComboBox()
        Me.GbLeiXing = New System.Windows.Forms.GroupBox()
        Me.LbUsb = New System.Windows.Forms.Label()
        Me.LbZhiLiu = New System.Windows.Forms.Label()
        Me.LbJiaoLiu = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GBJiaoLiu = New System.Windows.Forms.GroupBox()
        Me.LbLiangDu = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LbDianJiaSheZhi = New System.Windows.Forms.Label()
        Me.LbLeiJiDianFei = New System.Windows.Forms.Label()
        Me.LbErYangHuaTan = New System.Windows.Forms.Label()
        Me.LbJiNeiWenDu = New System.Windows.Forms.Label()
        Me.LbJiaoLiuPinLv = New System.Windows.Forms.Label()
        Me.LbLeiJiDianLiang = New System.Windows.Forms.Label()
        Me.LbGongLvYinSu = New System.Windows.Forms.Label()
        Me.LbGongLv = New System.Windows.Forms.Label()
        Me.LbDianLiu = New System.Windows.Forms.Label()
        Me.LbDianYa = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GBZhiLiu = New System.Windows.Forms.GroupBox()
        Me.LbZhiLiuLiangDu = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.LbZhiLiuDianJiaSheZhi = New System.Windows.Forms.Label()
        Me.LbZhiLiuLeiJiDianFei = New System.Windows.Forms.Label()
        Me.LbZhiLiuErYangHuaTan = New System.Windows.Forms.Label()
        Me.LbZhiLiuJiNeiWenDu = New System.Windows.Forms.Label()
        Me.LbZhiLiuJiShi = New System.Windows.Forms.Label()
        Me.LbZhiLiuLeiJiDianLiang = New System.Windows.Forms.Label()
        Me.LbZhiLiuLeiJiRongLiang = New System.Windows.Forms.Label()
        Me.LbZhiLiuGongLv = New System.Windows.Forms.Label()
        Me.LbZhiLiuDianLiu = New System.Windows.Forms.Label()
        Me.LbZhiLiuDianYa = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GbUsb = New System.Windows.Forms.GroupBox()
        Me.LbUsbLiangDu = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LbUSBDJian = New System.Windows.Forms.Label()
        Me.LbUSBDJia = New System.Windows.Forms.Label()
        Me.LbUSBJiNeiWenDu = New System.Windows.Forms.Label()
        Me.LbUSBJiShi = New System.Windows.Forms.Label()
        Me.LbUSBLeiJiDianLiang = New System.Windows.Forms.Label()
        Me.LbUSBLeiJiRongLiang = New System.Windows.Forms.Label()
        Me.LbUSBGongLv = New System.Windows.Forms.Label()
        Me.LbUSBDianLiu = New System.Windows.Forms.Label()
        Me.LbUSBDianYa = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GbZhiLing = New System.Windows.Forms.GroupBox()
        Me.ButJian = New System.Windows.Forms.Button()
        Me.ButOk = New System.Windows.Forms.Button()
        Me.ButJia = New System.Windows.Forms.Button()
        Me.ButEnd = New System.Windows.Forms.Button()
        Me.ButQuanBuQingLing = New System.Windows.Forms.Button()
        Me.ButXia = New System.Windows.Forms.Button()
        Me.ButXuanZhuan = New System.Windows.Forms.Button()
        Me.ButSheZhiDianJia = New System.Windows.Forms.Button()
        Me.ButErYangHuaTanQingLing = New System.Windows.Forms.Button()
        Me.ButRongLiangQingLing = New System.Windows.Forms.Button()
        Me.ButOut = New System.Windows.Forms.Button()
        Me.ButDianLiangQingLing = New System.Windows.Forms.Button()
        Me.ButDianFeiQingLing = New System.Windows.Forms.Button()
        Me.ButShiJianQingLing = New System.Windows.Forms.Button()
        Me.ButShang = New System.Windows.Forms.Button()
        Me.ButSet = New System.Windows.Forms.Button()
        Me.ButSheZhiBeiGuang = New System.Windows.Forms.Button()
        Me.GbDianLiu = New System.Windows.Forms.GroupBox()
        Me.Gb电流坐标 = New System.Windows.Forms.GroupBox()
        Me.But电流返回 = New System.Windows.Forms.Button()
        Me.But电流坐标确认 = New System.Windows.Forms.Button()
        Me.Nd电流坐标 = New System.Windows.Forms.NumericUpDown()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.LbDianLiu06 = New System.Windows.Forms.Label()
        Me.LbDianLiu05 = New System.Windows.Forms.Label()
        Me.LbDianLiu04 = New System.Windows.Forms.Label()
        Me.LbDianLiu03 = New System.Windows.Forms.Label()
        Me.LbDianLiu02 = New System.Windows.Forms.Label()
        Me.LbDianLiu01 = New System.Windows.Forms.Label()
        Me.PicDianLiu = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.LbDianLiu3 = New System.Windows.Forms.Label()
        Me.LbDianLiu2 = New System.Windows.Forms.Label()
        Me.LbDianLiu1 = New System.Windows.Forms.Label()
        Me.LbDianLiu0 = New System.Windows.Forms.Label()
        Me.LbDianLiu4 = New System.Windows.Forms.Label()
        Me.Txt电流 = New System.Windows.Forms.TextBox()
        Me.GbDianYa = New System.Windows.Forms.GroupBox()
        Me.Gb电压坐标 = New System.Windows.Forms.GroupBox()
        Me.But电压坐标返回 = New System.Windows.Forms.Button()
        Me.But电压坐标确认 = New System.Windows.Forms.Button()
        Me.Nd电压坐标 = New System.Windows.Forms.NumericUpDown()
        Me.LbDianYa06 = New System.Windows.Forms.Label()
        Me.LbDianYa05 = New System.Windows.Forms.Label()
        Me.LbDianYa04 = New System.Windows.Forms.Label()
        Me.LbDianYa03 = New System.Windows.Forms.Label()
        Me.LbDianYa02 = New System.Windows.Forms.Label()
        Me.LbDianYa01 = New System.Windows.Forms.Label()
        Me.PicDianYa = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.LbDianYa3 = New System.Windows.Forms.Label()
        Me.LbDianYa2 = New System.Windows.Forms.Label()
        Me.LbDianYa1 = New System.Windows.Forms.Label()
        Me.LbDianYa0 = New System.Windows.Forms.Label()
        Me.LbDianYa4 = New System.Windows.Forms.Label()
        Me.Txt电压 = New System.Windows.Forms.TextBox()
        Me.GbYuYan = New System.Windows.Forms.GroupBox()
        Me.RbEnglish = New System.Windows.Forms.RadioButton()
        Me.RbChina = New System.Windows.Forms.RadioButton()
        Me.GbBeiGuang = New System.Windows.Forms.GroupBox()
        Me.ButBeiGuangExit = New System.Windows.Forms.Button()
        Me.ButBeiGuangOk = New System.Windows.Forms.Button()
        Me.LbBeiGuang = New System.Windows.Forms.Label()
        Me.NBeiGuang = New System.Windows.Forms.NumericUpDown()
        Me.GbDianJia = New System.Windows.Forms.GroupBox()
        Me.ButDianJiaExit = New System.Windows.Forms.Button()
        Me.ButDianJiaOk = New System.Windows.Forms.Button()
        Me.NDianJia = New System.Windows.Forms.NumericUpDown()
        Me.LbGongLv3 = New System.Windows.Forms.Label()
        Me.LbGongLv0 = New System.Windows.Forms.Label()
        Me.LbGongLv1 = New System.Windows.Forms.Label()
        Me.LbGongLv2 = New System.Windows.Forms.Label()
        Me.LbGongLv4 = New System.Windows.Forms.Label()
        Me.LbGongLv01 = New System.Windows.Forms.Label()
        Me.LbGongLv02 = New System.Windows.Forms.Label()
        Me.LbGongLv03 = New System.Windows.Forms.Label()
        Me.LbGongLv04 = New System.Windows.Forms.Label()
        Me.LbGongLv05 = New System.Windows.Forms.Label()
        Me.LbGongLv06 = New System.Windows.Forms.Label()
        Me.GbGongLv = New System.Windows.Forms.GroupBox()
        Me.Gb功率坐标 = New System.Windows.Forms.GroupBox()
        Me.But功率返回 = New System.Windows.Forms.Button()
        Me.But电流确认 = New System.Windows.Forms.Button()
        Me.Nd功率坐标 = New System.Windows.Forms.NumericUpDown()
        Me.PicGongLv = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Txt功率 = New System.Windows.Forms.TextBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.PicShangBiao = New System.Windows.Forms.PictureBox()
        Me.GbShengJi = New System.Windows.Forms.GroupBox()
        Me.But升级 = New System.Windows.Forms.Button()
        Me.Gb放大 = New System.Windows.Forms.GroupBox()
        Me.But放大返回 = New System.Windows.Forms.Button()
        Me.Lb时间5 = New System.Windows.Forms.Label()
        Me.Lb时间4 = New System.Windows.Forms.Label()
        Me.Lb时间3 = New System.Windows.Forms.Label()
        Me.Lb时间2 = New System.Windows.Forms.Label()
        Me.Lb时间1 = New System.Windows.Forms.Label()
        Me.Lb时间0 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Lb3 = New System.Windows.Forms.Label()
        Me.Lb2 = New System.Windows.Forms.Label()
        Me.Lb1 = New System.Windows.Forms.Label()
        Me.Lb0 = New System.Windows.Forms.Label()
        Me.Lb4 = New System.Windows.Forms.Label()
        Me.GbChuanKou.SuspendLayout()
        Me.GbLeiXing.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GBJiaoLiu.SuspendLayout()
        Me.GBZhiLiu.SuspendLayout()
        Me.GbUsb.SuspendLayout()
        Me.GbZhiLing.SuspendLayout()
        Me.GbDianLiu.SuspendLayout()
        Me.Gb电流坐标.SuspendLayout()
        CType(Me.Nd电流坐标, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDianLiu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GbDianYa.SuspendLayout()
        Me.Gb电压坐标.SuspendLayout()
        CType(Me.Nd电压坐标, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDianYa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GbYuYan.SuspendLayout()
        Me.GbBeiGuang.SuspendLayout()
        CType(Me.NBeiGuang, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GbDianJia.SuspendLayout()
        CType(Me.NDianJia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GbGongLv.SuspendLayout()
        Me.Gb功率坐标.SuspendLayout()
        CType(Me.Nd功率坐标, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicGongLv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicShangBiao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GbShengJi.SuspendLayout()
        Me.Gb放大.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'T1
        '
        resources.ApplyResources(Me.T1, "T1")
        Me.T1.Name = "T1"
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'T2
        '
        resources.ApplyResources(Me.T2, "T2")
        Me.T2.Name = "T2"
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.Name = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GbChuanKou
        '
        Me.GbChuanKou.BackColor = System.Drawing.Color.Black
        Me.GbChuanKou.Controls.Add(Me.ButShuaXin)
        Me.GbChuanKou.Controls.Add(Me.ButChuanKou)
        Me.GbChuanKou.Controls.Add(Me.CbChuanKou)
        resources.ApplyResources(Me.GbChuanKou, "GbChuanKou")
        Me.GbChuanKou.ForeColor = System.Drawing.Color.White
        Me.GbChuanKou.Name = "GbChuanKou"
        Me.GbChuanKou.TabStop = False
        '
        'ButShuaXin
        '
        Me.ButShuaXin.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ButShuaXin.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ButShuaXin, "ButShuaXin")
        Me.ButShuaXin.Name = "ButShuaXin"
        Me.ButShuaXin.UseVisualStyleBackColor = False
        '
        'ButChuanKou
        '
        Me.ButChuanKou.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ButChuanKou.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ButChuanKou, "ButChuanKou")
        Me.ButChuanKou.Name = "ButChuanKou"
        Me.ButChuanKou.UseVisualStyleBackColor = False
        '
        'CbChuanKou
        '
        Me.CbChuanKou.FormattingEnabled = True
        resources.ApplyResources(Me.CbChuanKou, "CbChuanKou")
        Me.CbChuanKou.Name = "CbChuanKou"
        Me.CbChuanKou.TabStop = False
        '
        'GbLeiXing
        '
        Me.GbLeiXing.BackColor = System.Drawing.Color.Black
        Me.GbLeiXing.Controls.Add(Me.LbUsb)
        Me.GbLeiXing.Controls.Add(Me.LbZhiLiu)
        Me.GbLeiXing.Controls.Add(Me.LbJiaoLiu)
        resources.ApplyResources(Me.GbLeiXing, "GbLeiXing")
        Me.GbLeiXing.ForeColor = System.Drawing.Color.White
        Me.GbLeiXing.Name = "GbLeiXing"
        Me.GbLeiXing.TabStop = False
        '
        'LbUsb
        '
        resources.ApplyResources(Me.LbUsb, "LbUsb")
        Me.LbUsb.ForeColor = System.Drawing.Color.White
        Me.LbUsb.Name = "LbUsb"
        '
        'LbZhiLiu
        '
        resources.ApplyResources(Me.LbZhiLiu, "LbZhiLiu")
        Me.LbZhiLiu.ForeColor = System.Drawing.Color.White
        Me.LbZhiLiu.Name = "LbZhiLiu"
        '
        'LbJiaoLiu
        '
        resources.ApplyResources(Me.LbJiaoLiu, "LbJiaoLiu")
        Me.LbJiaoLiu.ForeColor = System.Drawing.Color.White
        Me.LbJiaoLiu.Name = "LbJiaoLiu"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupBox4.Controls.Add(Me.Button4)
        Me.GroupBox4.Controls.Add(Me.Button3)
        Me.GroupBox4.Controls.Add(Me.Button2)
        Me.GroupBox4.Controls.Add(Me.T2)
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Controls.Add(Me.T1)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'GBJiaoLiu
        '
        Me.GBJiaoLiu.BackColor = System.Drawing.Color.Black
        Me.GBJiaoLiu.Controls.Add(Me.LbLiangDu)
        Me.GBJiaoLiu.Controls.Add(Me.Label16)
        Me.GBJiaoLiu.Controls.Add(Me.Label14)
        Me.GBJiaoLiu.Controls.Add(Me.LbDianJiaSheZhi)
        Me.GBJiaoLiu.Controls.Add(Me.LbLeiJiDianFei)
        Me.GBJiaoLiu.Controls.Add(Me.LbErYangHuaTan)
        Me.GBJiaoLiu.Controls.Add(Me.LbJiNeiWenDu)
        Me.GBJiaoLiu.Controls.Add(Me.LbJiaoLiuPinLv)
        Me.GBJiaoLiu.Controls.Add(Me.LbLeiJiDianLiang)
        Me.GBJiaoLiu.Controls.Add(Me.LbGongLvYinSu)
        Me.GBJiaoLiu.Controls.Add(Me.LbGongLv)
        Me.GBJiaoLiu.Controls.Add(Me.LbDianLiu)
        Me.GBJiaoLiu.Controls.Add(Me.LbDianYa)
        Me.GBJiaoLiu.Controls.Add(Me.Label8)
        Me.GBJiaoLiu.Controls.Add(Me.Label9)
        Me.GBJiaoLiu.Controls.Add(Me.Label10)
        Me.GBJiaoLiu.Controls.Add(Me.Label11)
        Me.GBJiaoLiu.Controls.Add(Me.Label12)
        resources.ApplyResources(Me.GBJiaoLiu, "GBJiaoLiu")
        Me.GBJiaoLiu.ForeColor = System.Drawing.Color.White
        Me.GBJiaoLiu.Name = "GBJiaoLiu"
        Me.GBJiaoLiu.TabStop = False
        '
        'LbLiangDu
        '
        resources.ApplyResources(Me.LbLiangDu, "LbLiangDu")
        Me.LbLiangDu.ForeColor = System.Drawing.Color.Aquamarine
        Me.LbLiangDu.Name = "LbLiangDu"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.ForeColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'LbDianJiaSheZhi
        '
        resources.ApplyResources(Me.LbDianJiaSheZhi, "LbDianJiaSheZhi")
        Me.LbDianJiaSheZhi.ForeColor = System.Drawing.Color.IndianRed
        Me.LbDianJiaSheZhi.Name = "LbDianJiaSheZhi"
        '
        'LbLeiJiDianFei
        '
        resources.ApplyResources(Me.LbLeiJiDianFei, "LbLeiJiDianFei")
        Me.LbLeiJiDianFei.ForeColor = System.Drawing.Color.Gold
        Me.LbLeiJiDianFei.Name = "LbLeiJiDianFei"
        '
        'LbErYangHuaTan
        '
        resources.ApplyResources(Me.LbErYangHuaTan, "LbErYangHuaTan")
        Me.LbErYangHuaTan.ForeColor = System.Drawing.Color.White
        Me.LbErYangHuaTan.Name = "LbErYangHuaTan"
        '
        'LbJiNeiWenDu
        '
        resources.ApplyResources(Me.LbJiNeiWenDu, "LbJiNeiWenDu")
        Me.LbJiNeiWenDu.ForeColor = System.Drawing.Color.Red
        Me.LbJiNeiWenDu.Name = "LbJiNeiWenDu"
        '
        'LbJiaoLiuPinLv
        '
        resources.ApplyResources(Me.LbJiaoLiuPinLv, "LbJiaoLiuPinLv")
        Me.LbJiaoLiuPinLv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.LbJiaoLiuPinLv.Name = "LbJiaoLiuPinLv"
        '
        'LbLeiJiDianLiang
        '
        resources.ApplyResources(Me.LbLeiJiDianLiang, "LbLeiJiDianLiang")
        Me.LbLeiJiDianLiang.ForeColor = System.Drawing.Color.DarkSalmon
        Me.LbLeiJiDianLiang.Name = "LbLeiJiDianLiang"
        '
        'LbGongLvYinSu
        '
        resources.ApplyResources(Me.LbGongLvYinSu, "LbGongLvYinSu")
        Me.LbGongLvYinSu.ForeColor = System.Drawing.Color.MediumSeaGreen
        Me.LbGongLvYinSu.Name = "LbGongLvYinSu"
        '
        'LbGongLv
        '
        resources.ApplyResources(Me.LbGongLv, "LbGongLv")
        Me.LbGongLv.ForeColor = System.Drawing.Color.Orange
        Me.LbGongLv.Name = "LbGongLv"
        '
        'LbDianLiu
        '
        resources.ApplyResources(Me.LbDianLiu, "LbDianLiu")
        Me.LbDianLiu.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.LbDianLiu.Name = "LbDianLiu"
        '
        'LbDianYa
        '
        resources.ApplyResources(Me.LbDianYa, "LbDianYa")
        Me.LbDianYa.ForeColor = System.Drawing.Color.Yellow
        Me.LbDianYa.Name = "LbDianYa"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'GBZhiLiu
        '
        Me.GBZhiLiu.BackColor = System.Drawing.Color.Black
        Me.GBZhiLiu.Controls.Add(Me.LbZhiLiuLiangDu)
        Me.GBZhiLiu.Controls.Add(Me.Label1)
        Me.GBZhiLiu.Controls.Add(Me.Label22)
        Me.GBZhiLiu.Controls.Add(Me.LbZhiLiuDianJiaSheZhi)
        Me.GBZhiLiu.Controls.Add(Me.LbZhiLiuLeiJiDianFei)
        Me.GBZhiLiu.Controls.Add(Me.LbZhiLiuErYangHuaTan)
        Me.GBZhiLiu.Controls.Add(Me.LbZhiLiuJiNeiWenDu)
        Me.GBZhiLiu.Controls.Add(Me.LbZhiLiuJiShi)
        Me.GBZhiLiu.Controls.Add(Me.LbZhiLiuLeiJiDianLiang)
        Me.GBZhiLiu.Controls.Add(Me.LbZhiLiuLeiJiRongLiang)
        Me.GBZhiLiu.Controls.Add(Me.LbZhiLiuGongLv)
        Me.GBZhiLiu.Controls.Add(Me.LbZhiLiuDianLiu)
        Me.GBZhiLiu.Controls.Add(Me.LbZhiLiuDianYa)
        Me.GBZhiLiu.Controls.Add(Me.Label4)
        Me.GBZhiLiu.Controls.Add(Me.Label19)
        Me.GBZhiLiu.Controls.Add(Me.Label20)
        Me.GBZhiLiu.Controls.Add(Me.Label18)
        Me.GBZhiLiu.Controls.Add(Me.Label21)
        resources.ApplyResources(Me.GBZhiLiu, "GBZhiLiu")
        Me.GBZhiLiu.ForeColor = System.Drawing.Color.White
        Me.GBZhiLiu.Name = "GBZhiLiu"
        Me.GBZhiLiu.TabStop = False
        '
        'LbZhiLiuLiangDu
        '
        resources.ApplyResources(Me.LbZhiLiuLiangDu, "LbZhiLiuLiangDu")
        Me.LbZhiLiuLiangDu.ForeColor = System.Drawing.Color.Aquamarine
        Me.LbZhiLiuLiangDu.Name = "LbZhiLiuLiangDu"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'LbZhiLiuDianJiaSheZhi
        '
        resources.ApplyResources(Me.LbZhiLiuDianJiaSheZhi, "LbZhiLiuDianJiaSheZhi")
        Me.LbZhiLiuDianJiaSheZhi.ForeColor = System.Drawing.Color.IndianRed
        Me.LbZhiLiuDianJiaSheZhi.Name = "LbZhiLiuDianJiaSheZhi"
        '
        'LbZhiLiuLeiJiDianFei
        '
        resources.ApplyResources(Me.LbZhiLiuLeiJiDianFei, "LbZhiLiuLeiJiDianFei")
        Me.LbZhiLiuLeiJiDianFei.ForeColor = System.Drawing.Color.Gold
        Me.LbZhiLiuLeiJiDianFei.Name = "LbZhiLiuLeiJiDianFei"
        '
        'LbZhiLiuErYangHuaTan
        '
        resources.ApplyResources(Me.LbZhiLiuErYangHuaTan, "LbZhiLiuErYangHuaTan")
        Me.LbZhiLiuErYangHuaTan.ForeColor = System.Drawing.Color.White
        Me.LbZhiLiuErYangHuaTan.Name = "LbZhiLiuErYangHuaTan"
        '
        'LbZhiLiuJiNeiWenDu
        '
        resources.ApplyResources(Me.LbZhiLiuJiNeiWenDu, "LbZhiLiuJiNeiWenDu")
        Me.LbZhiLiuJiNeiWenDu.ForeColor = System.Drawing.Color.Red
        Me.LbZhiLiuJiNeiWenDu.Name = "LbZhiLiuJiNeiWenDu"
        '
        'LbZhiLiuJiShi
        '
        resources.ApplyResources(Me.LbZhiLiuJiShi, "LbZhiLiuJiShi")
        Me.LbZhiLiuJiShi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.LbZhiLiuJiShi.Name = "LbZhiLiuJiShi"
        '
        'LbZhiLiuLeiJiDianLiang
        '
        resources.ApplyResources(Me.LbZhiLiuLeiJiDianLiang, "LbZhiLiuLeiJiDianLiang")
        Me.LbZhiLiuLeiJiDianLiang.ForeColor = System.Drawing.Color.DarkSalmon
        Me.LbZhiLiuLeiJiDianLiang.Name = "LbZhiLiuLeiJiDianLiang"
        '
        'LbZhiLiuLeiJiRongLiang
        '
        resources.ApplyResources(Me.LbZhiLiuLeiJiRongLiang, "LbZhiLiuLeiJiRongLiang")
        Me.LbZhiLiuLeiJiRongLiang.ForeColor = System.Drawing.Color.MediumSeaGreen
        Me.LbZhiLiuLeiJiRongLiang.Name = "LbZhiLiuLeiJiRongLiang"
        '
        'LbZhiLiuGongLv
        '
        resources.ApplyResources(Me.LbZhiLiuGongLv, "LbZhiLiuGongLv")
        Me.LbZhiLiuGongLv.ForeColor = System.Drawing.Color.Orange
        Me.LbZhiLiuGongLv.Name = "LbZhiLiuGongLv"
        '
        'LbZhiLiuDianLiu
        '
        resources.ApplyResources(Me.LbZhiLiuDianLiu, "LbZhiLiuDianLiu")
        Me.LbZhiLiuDianLiu.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.LbZhiLiuDianLiu.Name = "LbZhiLiuDianLiu"
        '
        'LbZhiLiuDianYa
        '
        resources.ApplyResources(Me.LbZhiLiuDianYa, "LbZhiLiuDianYa")
        Me.LbZhiLiuDianYa.ForeColor = System.Drawing.Color.Yellow
        Me.LbZhiLiuDianYa.Name = "LbZhiLiuDianYa"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.ForeColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20.ForeColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.ForeColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label21.ForeColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'GbUsb
        '
        Me.GbUsb.Controls.Add(Me.LbUsbLiangDu)
        Me.GbUsb.Controls.Add(Me.Label15)
        Me.GbUsb.Controls.Add(Me.Label13)
        Me.GbUsb.Controls.Add(Me.LbUSBDJian)
        Me.GbUsb.Controls.Add(Me.LbUSBDJia)
        Me.GbUsb.Controls.Add(Me.LbUSBJiNeiWenDu)
        Me.GbUsb.Controls.Add(Me.LbUSBJiShi)
        Me.GbUsb.Controls.Add(Me.LbUSBLeiJiDianLiang)
        Me.GbUsb.Controls.Add(Me.LbUSBLeiJiRongLiang)
        Me.GbUsb.Controls.Add(Me.LbUSBGongLv)
        Me.GbUsb.Controls.Add(Me.LbUSBDianLiu)
        Me.GbUsb.Controls.Add(Me.LbUSBDianYa)
        Me.GbUsb.Controls.Add(Me.Label2)
        Me.GbUsb.Controls.Add(Me.Label3)
        Me.GbUsb.Controls.Add(Me.Label5)
        Me.GbUsb.Controls.Add(Me.Label6)
        Me.GbUsb.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.GbUsb, "GbUsb")
        Me.GbUsb.ForeColor = System.Drawing.Color.White
        Me.GbUsb.Name = "GbUsb"
        Me.GbUsb.TabStop = False
        '
        'LbUsbLiangDu
        '
        resources.ApplyResources(Me.LbUsbLiangDu, "LbUsbLiangDu")
        Me.LbUsbLiangDu.ForeColor = System.Drawing.Color.Aquamarine
        Me.LbUsbLiangDu.Name = "LbUsbLiangDu"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.ForeColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label13
        '
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'LbUSBDJian
        '
        resources.ApplyResources(Me.LbUSBDJian, "LbUSBDJian")
        Me.LbUSBDJian.ForeColor = System.Drawing.Color.Gold
        Me.LbUSBDJian.Name = "LbUSBDJian"
        '
        'LbUSBDJia
        '
        resources.ApplyResources(Me.LbUSBDJia, "LbUSBDJia")
        Me.LbUSBDJia.ForeColor = System.Drawing.Color.White
        Me.LbUSBDJia.Name = "LbUSBDJia"
        '
        'LbUSBJiNeiWenDu
        '
        resources.ApplyResources(Me.LbUSBJiNeiWenDu, "LbUSBJiNeiWenDu")
        Me.LbUSBJiNeiWenDu.ForeColor = System.Drawing.Color.Red
        Me.LbUSBJiNeiWenDu.Name = "LbUSBJiNeiWenDu"
        '
        'LbUSBJiShi
        '
        resources.ApplyResources(Me.LbUSBJiShi, "LbUSBJiShi")
        Me.LbUSBJiShi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.LbUSBJiShi.Name = "LbUSBJiShi"
        '
        'LbUSBLeiJiDianLiang
        '
        resources.ApplyResources(Me.LbUSBLeiJiDianLiang, "LbUSBLeiJiDianLiang")
        Me.LbUSBLeiJiDianLiang.ForeColor = System.Drawing.Color.DarkSalmon
        Me.LbUSBLeiJiDianLiang.Name = "LbUSBLeiJiDianLiang"
        '
        'LbUSBLeiJiRongLiang
        '
        resources.ApplyResources(Me.LbUSBLeiJiRongLiang, "LbUSBLeiJiRongLiang")
        Me.LbUSBLeiJiRongLiang.ForeColor = System.Drawing.Color.MediumSeaGreen
        Me.LbUSBLeiJiRongLiang.Name = "LbUSBLeiJiRongLiang"
        '
        'LbUSBGongLv
        '
        resources.ApplyResources(Me.LbUSBGongLv, "LbUSBGongLv")
        Me.LbUSBGongLv.ForeColor = System.Drawing.Color.Orange
        Me.LbUSBGongLv.Name = "LbUSBGongLv"
        '
        'LbUSBDianLiu
        '
        resources.ApplyResources(Me.LbUSBDianLiu, "LbUSBDianLiu")
        Me.LbUSBDianLiu.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.LbUSBDianLiu.Name = "LbUSBDianLiu"
        '
        'LbUSBDianYa
        '
        resources.ApplyResources(Me.LbUSBDianYa, "LbUSBDianYa")
        Me.LbUSBDianYa.ForeColor = System.Drawing.Color.Yellow
        Me.LbUSBDianYa.Name = "LbUSBDianYa"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'GbZhiLing
        '
        Me.GbZhiLing.BackColor = System.Drawing.Color.Black
        Me.GbZhiLing.Controls.Add(Me.ButJian)
        Me.GbZhiLing.Controls.Add(Me.ButOk)
        Me.GbZhiLing.Controls.Add(Me.ButJia)
        Me.GbZhiLing.Controls.Add(Me.ButEnd)
        Me.GbZhiLing.Controls.Add(Me.ButQuanBuQingLing)
        Me.GbZhiLing.Controls.Add(Me.ButXia)
        Me.GbZhiLing.Controls.Add(Me.ButXuanZhuan)
        Me.GbZhiLing.Controls.Add(Me.ButSheZhiDianJia)
        Me.GbZhiLing.Controls.Add(Me.ButErYangHuaTanQingLing)
        Me.GbZhiLing.Controls.Add(Me.ButRongLiangQingLing)
        Me.GbZhiLing.Controls.Add(Me.ButOut)
        Me.GbZhiLing.Controls.Add(Me.ButDianLiangQingLing)
        Me.GbZhiLing.Controls.Add(Me.ButDianFeiQingLing)
        Me.GbZhiLing.Controls.Add(Me.ButShiJianQingLing)
        Me.GbZhiLing.Controls.Add(Me.ButShang)
        Me.GbZhiLing.Controls.Add(Me.ButSet)
        Me.GbZhiLing.Controls.Add(Me.ButSheZhiBeiGuang)
        resources.ApplyResources(Me.GbZhiLing, "GbZhiLing")
        Me.GbZhiLing.ForeColor = System.Drawing.Color.White
        Me.GbZhiLing.Name = "GbZhiLing"
        Me.GbZhiLing.TabStop = False
        '
        'ButJian
        '
        Me.ButJian.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ButJian.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ButJian, "ButJian")
        Me.ButJian.Name = "ButJian"
        Me.ButJian.UseVisualStyleBackColor = False
        '
        'ButOk
        '
        Me.ButOk.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ButOk.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ButOk, "ButOk")
        Me.ButOk.Name = "ButOk"
        Me.ButOk.UseVisualStyleBackColor = False
        '
        'ButJia
        '
        Me.ButJia.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ButJia.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ButJia, "ButJia")
        Me.ButJia.Name = "ButJia"
        Me.ButJia.UseVisualStyleBackColor = False
        '
        'ButEnd
        '
        Me.ButEnd.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ButEnd.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ButEnd, "ButEnd")
        Me.ButEnd.Name = "ButEnd"
        Me.ButEnd.UseVisualStyleBackColor = False
        '
        'ButQuanBuQingLing
        '
        Me.ButQuanBuQingLing.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ButQuanBuQingLing.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ButQuanBuQingLing, "ButQuanBuQingLing")
        Me.ButQuanBuQingLing.Name = "ButQuanBuQingLing"
        Me.ButQuanBuQingLing.UseVisualStyleBackColor = False
        '
        'ButXia
        '
        Me.ButXia.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.ButXia, "ButXia")
        Me.ButXia.Name = "ButXia"
        Me.ButXia.UseVisualStyleBackColor = True
        '
        'ButXuanZhuan
        '
        Me.ButXuanZhuan.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.ButXuanZhuan, "ButXuanZhuan")
        Me.ButXuanZhuan.Name = "ButXuanZhuan"
        Me.ButXuanZhuan.UseVisualStyleBackColor = True
        '
        'ButSheZhiDianJia
        '
        Me.ButSheZhiDianJia.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.ButSheZhiDianJia, "ButSheZhiDianJia")
        Me.ButSheZhiDianJia.Name = "ButSheZhiDianJia"
        Me.ButSheZhiDianJia.UseVisualStyleBackColor = True
        '
        'ButErYangHuaTanQingLing
        '
        Me.ButErYangHuaTanQingLing.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ButErYangHuaTanQingLing.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ButErYangHuaTanQingLing, "ButErYangHuaTanQingLing")
        Me.ButErYangHuaTanQingLing.Name = "ButErYangHuaTanQingLing"
        Me.ButErYangHuaTanQingLing.UseVisualStyleBackColor = False
        '
        'ButRongLiangQingLing
        '
        Me.ButRongLiangQingLing.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ButRongLiangQingLing.ForeColor = System.Drawing.Color.MediumSeaGreen
        resources.ApplyResources(Me.ButRongLiangQingLing, "ButRongLiangQingLing")
        Me.ButRongLiangQingLing.Name = "ButRongLiangQingLing"
        Me.ButRongLiangQingLing.UseVisualStyleBackColor = False
        '
        'ButOut
        '
        Me.ButOut.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ButOut.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ButOut, "ButOut")
        Me.ButOut.Name = "ButOut"
        Me.ButOut.UseVisualStyleBackColor = False
        '
        'ButDianLiangQingLing
        '
        Me.ButDianLiangQingLing.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ButDianLiangQingLing.ForeColor = System.Drawing.Color.DarkSalmon
        resources.ApplyResources(Me.ButDianLiangQingLing, "ButDianLiangQingLing")
        Me.ButDianLiangQingLing.Name = "ButDianLiangQingLing"
        Me.ButDianLiangQingLing.UseVisualStyleBackColor = False
        '
        'ButDianFeiQingLing
        '
        Me.ButDianFeiQingLing.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ButDianFeiQingLing.ForeColor = System.Drawing.Color.Gold
        resources.ApplyResources(Me.ButDianFeiQingLing, "ButDianFeiQingLing")
        Me.ButDianFeiQingLing.Name = "ButDianFeiQingLing"
        Me.ButDianFeiQingLing.UseVisualStyleBackColor = False
        '
        'ButShiJianQingLing
        '
        Me.ButShiJianQingLing.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ButShiJianQingLing.ForeColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(156, Byte), Integer))
        resources.ApplyResources(Me.ButShiJianQingLing, "ButShiJianQingLing")
        Me.ButShiJianQingLing.Name = "ButShiJianQingLing"
        Me.ButShiJianQingLing.UseVisualStyleBackColor = False
        '
        'ButShang
        '
        Me.ButShang.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.ButShang, "ButShang")
        Me.ButShang.Name = "ButShang"
        Me.ButShang.UseVisualStyleBackColor = True
        '
        'ButSet
        '
        Me.ButSet.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ButSet.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ButSet, "ButSet")
        Me.ButSet.Name = "ButSet"
        Me.ButSet.UseVisualStyleBackColor = False
        '
        'ButSheZhiBeiGuang
        '
        Me.ButSheZhiBeiGuang.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.ButSheZhiBeiGuang, "ButSheZhiBeiGuang")
        Me.ButSheZhiBeiGuang.Name = "ButSheZhiBeiGuang"
        Me.ButSheZhiBeiGuang.UseVisualStyleBackColor = True
        '
        'GbDianLiu
        '
        Me.GbDianLiu.BackColor = System.Drawing.Color.Black
        Me.GbDianLiu.Controls.Add(Me.Gb电流坐标)
        Me.GbDianLiu.Controls.Add(Me.Button9)
        Me.GbDianLiu.Controls.Add(Me.Button7)
        Me.GbDianLiu.Controls.Add(Me.Button6)
        Me.GbDianLiu.Controls.Add(Me.Button5)
        Me.GbDianLiu.Controls.Add(Me.LbDianLiu06)
        Me.GbDianLiu.Controls.Add(Me.LbDianLiu05)
        Me.GbDianLiu.Controls.Add(Me.LbDianLiu04)
        Me.GbDianLiu.Controls.Add(Me.LbDianLiu03)
        Me.GbDianLiu.Controls.Add(Me.LbDianLiu02)
        Me.GbDianLiu.Controls.Add(Me.LbDianLiu01)
        Me.GbDianLiu.Controls.Add(Me.PicDianLiu)
        Me.GbDianLiu.Controls.Add(Me.PictureBox5)
        Me.GbDianLiu.Controls.Add(Me.LbDianLiu3)
        Me.GbDianLiu.Controls.Add(Me.LbDianLiu2)
        Me.GbDianLiu.Controls.Add(Me.LbDianLiu1)
        Me.GbDianLiu.Controls.Add(Me.LbDianLiu0)
        Me.GbDianLiu.Controls.Add(Me.LbDianLiu4)
        Me.GbDianLiu.Controls.Add(Me.Txt电流)
        resources.ApplyResources(Me.GbDianLiu, "GbDianLiu")
        Me.GbDianLiu.ForeColor = System.Drawing.Color.White
        Me.GbDianLiu.Name = "GbDianLiu"
        Me.GbDianLiu.TabStop = False
        '
        'Gb电流坐标
        '
        Me.Gb电流坐标.BackColor = System.Drawing.Color.Black
        Me.Gb电流坐标.Controls.Add(Me.But电流返回)
        Me.Gb电流坐标.Controls.Add(Me.But电流坐标确认)
        Me.Gb电流坐标.Controls.Add(Me.Nd电流坐标)
        resources.ApplyResources(Me.Gb电流坐标, "Gb电流坐标")
        Me.Gb电流坐标.ForeColor = System.Drawing.Color.White
        Me.Gb电流坐标.Name = "Gb电流坐标"
        Me.Gb电流坐标.TabStop = False
        '
        'But电流返回
        '
        Me.But电流返回.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.But电流返回, "But电流返回")
        Me.But电流返回.Name = "But电流返回"
        Me.But电流返回.UseVisualStyleBackColor = True
        '
        'But电流坐标确认
        '
        Me.But电流坐标确认.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.But电流坐标确认, "But电流坐标确认")
        Me.But电流坐标确认.Name = "But电流坐标确认"
        Me.But电流坐标确认.UseVisualStyleBackColor = True
        '
        'Nd电流坐标
        '
        Me.Nd电流坐标.BackColor = System.Drawing.Color.LightBlue
        Me.Nd电流坐标.DecimalPlaces = 2
        resources.ApplyResources(Me.Nd电流坐标, "Nd电流坐标")
        Me.Nd电流坐标.ForeColor = System.Drawing.Color.Black
        Me.Nd电流坐标.Maximum = New Decimal(New Integer() {2000000, 0, 0, 131072})
        Me.Nd电流坐标.Name = "Nd电流坐标"
        '
        'Button9
        '
        resources.ApplyResources(Me.Button9, "Button9")
        Me.Button9.ForeColor = System.Drawing.Color.Black
        Me.Button9.Name = "Button9"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button7
        '
        resources.ApplyResources(Me.Button7, "Button7")
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Name = "Button7"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        resources.ApplyResources(Me.Button6, "Button6")
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Name = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        resources.ApplyResources(Me.Button5, "Button5")
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Name = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'LbDianLiu06
        '
        resources.ApplyResources(Me.LbDianLiu06, "LbDianLiu06")
        Me.LbDianLiu06.ForeColor = System.Drawing.Color.White
        Me.LbDianLiu06.Name = "LbDianLiu06"
        '
        'LbDianLiu05
        '
        resources.ApplyResources(Me.LbDianLiu05, "LbDianLiu05")
        Me.LbDianLiu05.ForeColor = System.Drawing.Color.White
        Me.LbDianLiu05.Name = "LbDianLiu05"
        '
        'LbDianLiu04
        '
        resources.ApplyResources(Me.LbDianLiu04, "LbDianLiu04")
        Me.LbDianLiu04.ForeColor = System.Drawing.Color.White
        Me.LbDianLiu04.Name = "LbDianLiu04"
        '
        'LbDianLiu03
        '
        resources.ApplyResources(Me.LbDianLiu03, "LbDianLiu03")
        Me.LbDianLiu03.ForeColor = System.Drawing.Color.White
        Me.LbDianLiu03.Name = "LbDianLiu03"
        '
        'LbDianLiu02
        '
        resources.ApplyResources(Me.LbDianLiu02, "LbDianLiu02")
        Me.LbDianLiu02.ForeColor = System.Drawing.Color.White
        Me.LbDianLiu02.Name = "LbDianLiu02"
        '
        'LbDianLiu01
        '
        resources.ApplyResources(Me.LbDianLiu01, "LbDianLiu01")
        Me.LbDianLiu01.ForeColor = System.Drawing.Color.White
        Me.LbDianLiu01.Name = "LbDianLiu01"
        '
        'PicDianLiu
        '
        Me.PicDianLiu.BackColor = System.Drawing.Color.Black
        Me.PicDianLiu.BackgroundImage = My.Resources.Resources.BkA
        resources.ApplyResources(Me.PicDianLiu, "PicDianLiu")
        Me.PicDianLiu.Name = "PicDianLiu"
        Me.PicDianLiu.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Goldenrod
        resources.ApplyResources(Me.PictureBox5, "PictureBox5")
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.TabStop = False
        '
        'LbDianLiu3
        '
        resources.ApplyResources(Me.LbDianLiu3, "LbDianLiu3")
        Me.LbDianLiu3.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.LbDianLiu3.Name = "LbDianLiu3"
        '
        'LbDianLiu2
        '
        resources.ApplyResources(Me.LbDianLiu2, "LbDianLiu2")
        Me.LbDianLiu2.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.LbDianLiu2.Name = "LbDianLiu2"
        '
        'LbDianLiu1
        '
        resources.ApplyResources(Me.LbDianLiu1, "LbDianLiu1")
        Me.LbDianLiu1.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.LbDianLiu1.Name = "LbDianLiu1"
        '
        'LbDianLiu0
        '
        resources.ApplyResources(Me.LbDianLiu0, "LbDianLiu0")
        Me.LbDianLiu0.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.LbDianLiu0.Name = "LbDianLiu0"
        '
        'LbDianLiu4
        '
        resources.ApplyResources(Me.LbDianLiu4, "LbDianLiu4")
        Me.LbDianLiu4.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.LbDianLiu4.Name = "LbDianLiu4"
        '
        'Txt电流
        '
        Me.Txt电流.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Txt电流, "Txt电流")
        Me.Txt电流.ForeColor = System.Drawing.Color.White
        Me.Txt电流.Name = "Txt电流"
        '
        'GbDianYa
        '
        Me.GbDianYa.BackColor = System.Drawing.Color.Black
        Me.GbDianYa.Controls.Add(Me.Gb电压坐标)
        Me.GbDianYa.Controls.Add(Me.LbDianYa06)
        Me.GbDianYa.Controls.Add(Me.LbDianYa05)
        Me.GbDianYa.Controls.Add(Me.LbDianYa04)
        Me.GbDianYa.Controls.Add(Me.LbDianYa03)
        Me.GbDianYa.Controls.Add(Me.LbDianYa02)
        Me.GbDianYa.Controls.Add(Me.LbDianYa01)
        Me.GbDianYa.Controls.Add(Me.PicDianYa)
        Me.GbDianYa.Controls.Add(Me.PictureBox4)
        Me.GbDianYa.Controls.Add(Me.LbDianYa3)
        Me.GbDianYa.Controls.Add(Me.LbDianYa2)
        Me.GbDianYa.Controls.Add(Me.LbDianYa1)
        Me.GbDianYa.Controls.Add(Me.LbDianYa0)
        Me.GbDianYa.Controls.Add(Me.LbDianYa4)
        Me.GbDianYa.Controls.Add(Me.Txt电压)
        resources.ApplyResources(Me.GbDianYa, "GbDianYa")
        Me.GbDianYa.ForeColor = System.Drawing.Color.White
        Me.GbDianYa.Name = "GbDianYa"
        Me.GbDianYa.TabStop = False
        '
        'Gb电压坐标
        '
        Me.Gb电压坐标.BackColor = System.Drawing.Color.Black
        Me.Gb电压坐标.Controls.Add(Me.But电压坐标返回)
        Me.Gb电压坐标.Controls.Add(Me.But电压坐标确认)
        Me.Gb电压坐标.Controls.Add(Me.Nd电压坐标)
        resources.ApplyResources(Me.Gb电压坐标, "Gb电压坐标")
        Me.Gb电压坐标.ForeColor = System.Drawing.Color.White
        Me.Gb电压坐标.Name = "Gb电压坐标"
        Me.Gb电压坐标.TabStop = False
        '
        'But电压坐标返回
        '
        Me.But电压坐标返回.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.But电压坐标返回, "But电压坐标返回")
        Me.But电压坐标返回.Name = "But电压坐标返回"
        Me.But电压坐标返回.UseVisualStyleBackColor = True
        '
        'But电压坐标确认
        '
        Me.But电压坐标确认.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.But电压坐标确认, "But电压坐标确认")
        Me.But电压坐标确认.Name = "But电压坐标确认"
        Me.But电压坐标确认.UseVisualStyleBackColor = True
        '
        'Nd电压坐标
        '
        Me.Nd电压坐标.BackColor = System.Drawing.Color.LightBlue
        Me.Nd电压坐标.DecimalPlaces = 2
        resources.ApplyResources(Me.Nd电压坐标, "Nd电压坐标")
        Me.Nd电压坐标.ForeColor = System.Drawing.Color.Black
        Me.Nd电压坐标.Maximum = New Decimal(New Integer() {2000000, 0, 0, 131072})
        Me.Nd电压坐标.Name = "Nd电压坐标"
        '
        'LbDianYa06
        '
        resources.ApplyResources(Me.LbDianYa06, "LbDianYa06")
        Me.LbDianYa06.ForeColor = System.Drawing.Color.White
        Me.LbDianYa06.Name = "LbDianYa06"
        '
        'LbDianYa05
        '
        resources.ApplyResources(Me.LbDianYa05, "LbDianYa05")
        Me.LbDianYa05.ForeColor = System.Drawing.Color.White
        Me.LbDianYa05.Name = "LbDianYa05"
        '
        'LbDianYa04
        '
        resources.ApplyResources(Me.LbDianYa04, "LbDianYa04")
        Me.LbDianYa04.ForeColor = System.Drawing.Color.White
        Me.LbDianYa04.Name = "LbDianYa04"
        '
        'LbDianYa03
        '
        resources.ApplyResources(Me.LbDianYa03, "LbDianYa03")
        Me.LbDianYa03.ForeColor = System.Drawing.Color.White
        Me.LbDianYa03.Name = "LbDianYa03"
        '
        'LbDianYa02
        '
        resources.ApplyResources(Me.LbDianYa02, "LbDianYa02")
        Me.LbDianYa02.ForeColor = System.Drawing.Color.White
        Me.LbDianYa02.Name = "LbDianYa02"
        '
        'LbDianYa01
        '
        resources.ApplyResources(Me.LbDianYa01, "LbDianYa01")
        Me.LbDianYa01.ForeColor = System.Drawing.Color.White
        Me.LbDianYa01.Name = "LbDianYa01"
        '
        'PicDianYa
        '
        Me.PicDianYa.BackColor = System.Drawing.Color.Black
        Me.PicDianYa.BackgroundImage = My.Resources.Resources.BkA
        resources.ApplyResources(Me.PicDianYa, "PicDianYa")
        Me.PicDianYa.Name = "PicDianYa"
        Me.PicDianYa.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Goldenrod
        resources.ApplyResources(Me.PictureBox4, "PictureBox4")
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.TabStop = False
        '
        'LbDianYa3
        '
        resources.ApplyResources(Me.LbDianYa3, "LbDianYa3")
        Me.LbDianYa3.ForeColor = System.Drawing.Color.LimeGreen
        Me.LbDianYa3.Name = "LbDianYa3"
        '
        'LbDianYa2
        '
        resources.ApplyResources(Me.LbDianYa2, "LbDianYa2")
        Me.LbDianYa2.ForeColor = System.Drawing.Color.LimeGreen
        Me.LbDianYa2.Name = "LbDianYa2"
        '
        'LbDianYa1
        '
        resources.ApplyResources(Me.LbDianYa1, "LbDianYa1")
        Me.LbDianYa1.ForeColor = System.Drawing.Color.LimeGreen
        Me.LbDianYa1.Name = "LbDianYa1"
        '
        'LbDianYa0
        '
        resources.ApplyResources(Me.LbDianYa0, "LbDianYa0")
        Me.LbDianYa0.ForeColor = System.Drawing.Color.LimeGreen
        Me.LbDianYa0.Name = "LbDianYa0"
        '
        'LbDianYa4
        '
        resources.ApplyResources(Me.LbDianYa4, "LbDianYa4")
        Me.LbDianYa4.ForeColor = System.Drawing.Color.LimeGreen
        Me.LbDianYa4.Name = "LbDianYa4"
        '
        'Txt电压
        '
        Me.Txt电压.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Txt电压, "Txt电压")
        Me.Txt电压.ForeColor = System.Drawing.Color.White
        Me.Txt电压.Name = "Txt电压"
        '
        'GbYuYan
        '
        Me.GbYuYan.BackColor = System.Drawing.Color.Black
        Me.GbYuYan.Controls.Add(Me.RbEnglish)
        Me.GbYuYan.Controls.Add(Me.RbChina)
        resources.ApplyResources(Me.GbYuYan, "GbYuYan")
        Me.GbYuYan.ForeColor = System.Drawing.Color.White
        Me.GbYuYan.Name = "GbYuYan"
        Me.GbYuYan.TabStop = False
        '
        'RbEnglish
        '
        resources.ApplyResources(Me.RbEnglish, "RbEnglish")
        Me.RbEnglish.ForeColor = System.Drawing.Color.White
        Me.RbEnglish.Name = "RbEnglish"
        Me.RbEnglish.TabStop = True
        Me.RbEnglish.UseVisualStyleBackColor = True
        '
        'RbChina
        '
        resources.ApplyResources(Me.RbChina, "RbChina")
        Me.RbChina.ForeColor = System.Drawing.Color.White
        Me.RbChina.Name = "RbChina"
        Me.RbChina.TabStop = True
        Me.RbChina.UseVisualStyleBackColor = True
        '
        'GbBeiGuang
        '
        Me.GbBeiGuang.BackColor = System.Drawing.Color.Black
        Me.GbBeiGuang.Controls.Add(Me.ButBeiGuangExit)
        Me.GbBeiGuang.Controls.Add(Me.ButBeiGuangOk)
        Me.GbBeiGuang.Controls.Add(Me.LbBeiGuang)
        Me.GbBeiGuang.Controls.Add(Me.NBeiGuang)
        resources.ApplyResources(Me.GbBeiGuang, "GbBeiGuang")
        Me.GbBeiGuang.ForeColor = System.Drawing.Color.White
        Me.GbBeiGuang.Name = "GbBeiGuang"
        Me.GbBeiGuang.TabStop = False
        '
        'ButBeiGuangExit
        '
        Me.ButBeiGuangExit.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.ButBeiGuangExit, "ButBeiGuangExit")
        Me.ButBeiGuangExit.Name = "ButBeiGuangExit"
        Me.ButBeiGuangExit.UseVisualStyleBackColor = True
        '
        'ButBeiGuangOk
        '
        Me.ButBeiGuangOk.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.ButBeiGuangOk, "ButBeiGuangOk")
        Me.ButBeiGuangOk.Name = "ButBeiGuangOk"
        Me.ButBeiGuangOk.UseVisualStyleBackColor = True
        '
        'LbBeiGuang
        '
        resources.ApplyResources(Me.LbBeiGuang, "LbBeiGuang")
        Me.LbBeiGuang.ForeColor = System.Drawing.Color.White
        Me.LbBeiGuang.Name = "LbBeiGuang"
        '
        'NBeiGuang
        '
        Me.NBeiGuang.BackColor = System.Drawing.Color.LightBlue
        resources.ApplyResources(Me.NBeiGuang, "NBeiGuang")
        Me.NBeiGuang.ForeColor = System.Drawing.Color.Black
        Me.NBeiGuang.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NBeiGuang.Name = "NBeiGuang"
        '
        'GbDianJia
        '
        Me.GbDianJia.BackColor = System.Drawing.Color.Black
        Me.GbDianJia.Controls.Add(Me.ButDianJiaExit)
        Me.GbDianJia.Controls.Add(Me.ButDianJiaOk)
        Me.GbDianJia.Controls.Add(Me.NDianJia)
        resources.ApplyResources(Me.GbDianJia, "GbDianJia")
        Me.GbDianJia.ForeColor = System.Drawing.Color.White
        Me.GbDianJia.Name = "GbDianJia"
        Me.GbDianJia.TabStop = False
        '
        'ButDianJiaExit
        '
        Me.ButDianJiaExit.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.ButDianJiaExit, "ButDianJiaExit")
        Me.ButDianJiaExit.Name = "ButDianJiaExit"
        Me.ButDianJiaExit.UseVisualStyleBackColor = True
        '
        'ButDianJiaOk
        '
        Me.ButDianJiaOk.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.ButDianJiaOk, "ButDianJiaOk")
        Me.ButDianJiaOk.Name = "ButDianJiaOk"
        Me.ButDianJiaOk.UseVisualStyleBackColor = True
        '
        'NDianJia
        '
        Me.NDianJia.BackColor = System.Drawing.Color.LightBlue
        Me.NDianJia.DecimalPlaces = 2
        resources.ApplyResources(Me.NDianJia, "NDianJia")
        Me.NDianJia.ForeColor = System.Drawing.Color.Black
        Me.NDianJia.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NDianJia.Maximum = New Decimal(New Integer() {999999, 0, 0, 131072})
        Me.NDianJia.Name = "NDianJia"
        '
        'LbGongLv3
        '
        resources.ApplyResources(Me.LbGongLv3, "LbGongLv3")
        Me.LbGongLv3.ForeColor = System.Drawing.Color.Gold
        Me.LbGongLv3.Name = "LbGongLv3"
        '
        'LbGongLv0
        '
        resources.ApplyResources(Me.LbGongLv0, "LbGongLv0")
        Me.LbGongLv0.ForeColor = System.Drawing.Color.Gold
        Me.LbGongLv0.Name = "LbGongLv0"
        '
        'LbGongLv1
        '
        resources.ApplyResources(Me.LbGongLv1, "LbGongLv1")
        Me.LbGongLv1.ForeColor = System.Drawing.Color.Gold
        Me.LbGongLv1.Name = "LbGongLv1"
        '
        'LbGongLv2
        '
        resources.ApplyResources(Me.LbGongLv2, "LbGongLv2")
        Me.LbGongLv2.ForeColor = System.Drawing.Color.Gold
        Me.LbGongLv2.Name = "LbGongLv2"
        '
        'LbGongLv4
        '
        resources.ApplyResources(Me.LbGongLv4, "LbGongLv4")
        Me.LbGongLv4.ForeColor = System.Drawing.Color.Gold
        Me.LbGongLv4.Name = "LbGongLv4"
        '
        'LbGongLv01
        '
        resources.ApplyResources(Me.LbGongLv01, "LbGongLv01")
        Me.LbGongLv01.ForeColor = System.Drawing.Color.White
        Me.LbGongLv01.Name = "LbGongLv01"
        '
        'LbGongLv02
        '
        resources.ApplyResources(Me.LbGongLv02, "LbGongLv02")
        Me.LbGongLv02.ForeColor = System.Drawing.Color.White
        Me.LbGongLv02.Name = "LbGongLv02"
        '
        'LbGongLv03
        '
        resources.ApplyResources(Me.LbGongLv03, "LbGongLv03")
        Me.LbGongLv03.ForeColor = System.Drawing.Color.White
        Me.LbGongLv03.Name = "LbGongLv03"
        '
        'LbGongLv04
        '
        resources.ApplyResources(Me.LbGongLv04, "LbGongLv04")
        Me.LbGongLv04.ForeColor = System.Drawing.Color.White
        Me.LbGongLv04.Name = "LbGongLv04"
        '
        'LbGongLv05
        '
        resources.ApplyResources(Me.LbGongLv05, "LbGongLv05")
        Me.LbGongLv05.ForeColor = System.Drawing.Color.White
        Me.LbGongLv05.Name = "LbGongLv05"
        '
        'LbGongLv06
        '
        resources.ApplyResources(Me.LbGongLv06, "LbGongLv06")
        Me.LbGongLv06.ForeColor = System.Drawing.Color.White
        Me.LbGongLv06.Name = "LbGongLv06"
        '
        'GbGongLv
        '
        Me.GbGongLv.BackColor = System.Drawing.Color.Black
        Me.GbGongLv.Controls.Add(Me.Gb功率坐标)
        Me.GbGongLv.Controls.Add(Me.LbGongLv06)
        Me.GbGongLv.Controls.Add(Me.LbGongLv05)
        Me.GbGongLv.Controls.Add(Me.LbGongLv04)
        Me.GbGongLv.Controls.Add(Me.LbGongLv03)
        Me.GbGongLv.Controls.Add(Me.LbGongLv02)
        Me.GbGongLv.Controls.Add(Me.LbGongLv01)
        Me.GbGongLv.Controls.Add(Me.PicGongLv)
        Me.GbGongLv.Controls.Add(Me.PictureBox6)
        Me.GbGongLv.Controls.Add(Me.LbGongLv2)
        Me.GbGongLv.Controls.Add(Me.LbGongLv1)
        Me.GbGongLv.Controls.Add(Me.LbGongLv0)
        Me.GbGongLv.Controls.Add(Me.LbGongLv3)
        Me.GbGongLv.Controls.Add(Me.LbGongLv4)
        Me.GbGongLv.Controls.Add(Me.Txt功率)
        resources.ApplyResources(Me.GbGongLv, "GbGongLv")
        Me.GbGongLv.ForeColor = System.Drawing.Color.White
        Me.GbGongLv.Name = "GbGongLv"
        Me.GbGongLv.TabStop = False
        '
        'Gb功率坐标
        '
        Me.Gb功率坐标.BackColor = System.Drawing.Color.Black
        Me.Gb功率坐标.Controls.Add(Me.But功率返回)
        Me.Gb功率坐标.Controls.Add(Me.But电流确认)
        Me.Gb功率坐标.Controls.Add(Me.Nd功率坐标)
        resources.ApplyResources(Me.Gb功率坐标, "Gb功率坐标")
        Me.Gb功率坐标.ForeColor = System.Drawing.Color.White
        Me.Gb功率坐标.Name = "Gb功率坐标"
        Me.Gb功率坐标.TabStop = False
        '
        'But功率返回
        '
        Me.But功率返回.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.But功率返回, "But功率返回")
        Me.But功率返回.Name = "But功率返回"
        Me.But功率返回.UseVisualStyleBackColor = True
        '
        'But电流确认
        '
        Me.But电流确认.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.But电流确认, "But电流确认")
        Me.But电流确认.Name = "But电流确认"
        Me.But电流确认.UseVisualStyleBackColor = True
        '
        'Nd功率坐标
        '
        Me.Nd功率坐标.BackColor = System.Drawing.Color.LightBlue
        Me.Nd功率坐标.DecimalPlaces = 2
        resources.ApplyResources(Me.Nd功率坐标, "Nd功率坐标")
        Me.Nd功率坐标.ForeColor = System.Drawing.Color.Black
        Me.Nd功率坐标.Maximum = New Decimal(New Integer() {50000000, 0, 0, 131072})
        Me.Nd功率坐标.Name = "Nd功率坐标"
        '
        'PicGongLv
        '
        Me.PicGongLv.BackColor = System.Drawing.Color.Black
        Me.PicGongLv.BackgroundImage = My.Resources.Resources.BkA
        resources.ApplyResources(Me.PicGongLv, "PicGongLv")
        Me.PicGongLv.Name = "PicGongLv"
        Me.PicGongLv.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Goldenrod
        resources.ApplyResources(Me.PictureBox6, "PictureBox6")
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.TabStop = False
        '
        'Txt功率
        '
        Me.Txt功率.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Txt功率, "Txt功率")
        Me.Txt功率.ForeColor = System.Drawing.Color.White
        Me.Txt功率.Name = "Txt功率"
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'PicShangBiao
        '
        Me.PicShangBiao.BackColor = System.Drawing.Color.White
        Me.PicShangBiao.Image = My.Resources.Resources.商标
        resources.ApplyResources(Me.PicShangBiao, "PicShangBiao")
        Me.PicShangBiao.Name = "PicShangBiao"
        Me.PicShangBiao.TabStop = False
        '
        'GbShengJi
        '
        Me.GbShengJi.BackColor = System.Drawing.Color.Black
        Me.GbShengJi.Controls.Add(Me.But升级)
        resources.ApplyResources(Me.GbShengJi, "GbShengJi")
        Me.GbShengJi.ForeColor = System.Drawing.Color.White
        Me.GbShengJi.Name = "GbShengJi"
        Me.GbShengJi.TabStop = False
        '
        'But升级
        '
        Me.But升级.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.But升级.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.But升级, "But升级")
        Me.But升级.Name = "But升级"
        Me.But升级.UseVisualStyleBackColor = False
        '
        'Gb放大
        '
        Me.Gb放大.BackColor = System.Drawing.Color.Black
        Me.Gb放大.Controls.Add(Me.But放大返回)
        Me.Gb放大.Controls.Add(Me.Lb时间5)
        Me.Gb放大.Controls.Add(Me.Lb时间4)
        Me.Gb放大.Controls.Add(Me.Lb时间3)
        Me.Gb放大.Controls.Add(Me.Lb时间2)
        Me.Gb放大.Controls.Add(Me.Lb时间1)
        Me.Gb放大.Controls.Add(Me.Lb时间0)
        Me.Gb放大.Controls.Add(Me.PictureBox1)
        Me.Gb放大.Controls.Add(Me.PictureBox2)
        Me.Gb放大.Controls.Add(Me.Lb3)
        Me.Gb放大.Controls.Add(Me.Lb2)
        Me.Gb放大.Controls.Add(Me.Lb1)
        Me.Gb放大.Controls.Add(Me.Lb0)
        Me.Gb放大.Controls.Add(Me.Lb4)
        resources.ApplyResources(Me.Gb放大, "Gb放大")
        Me.Gb放大.ForeColor = System.Drawing.Color.White
        Me.Gb放大.Name = "Gb放大"
        Me.Gb放大.TabStop = False
        '
        'But放大返回
        '
        Me.But放大返回.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.But放大返回, "But放大返回")
        Me.But放大返回.Name = "But放大返回"
        Me.But放大返回.UseVisualStyleBackColor = True
        '
        'Lb时间5
        '
        resources.ApplyResources(Me.Lb时间5, "Lb时间5")
        Me.Lb时间5.ForeColor = System.Drawing.Color.White
        Me.Lb时间5.Name = "Lb时间5"
        '
        'Lb时间4
        '
        resources.ApplyResources(Me.Lb时间4, "Lb时间4")
        Me.Lb时间4.ForeColor = System.Drawing.Color.White
        Me.Lb时间4.Name = "Lb时间4"
        '
        'Lb时间3
        '
        resources.ApplyResources(Me.Lb时间3, "Lb时间3")
        Me.Lb时间3.ForeColor = System.Drawing.Color.White
        Me.Lb时间3.Name = "Lb时间3"
        '
        'Lb时间2
        '
        resources.ApplyResources(Me.Lb时间2, "Lb时间2")
        Me.Lb时间2.ForeColor = System.Drawing.Color.White
        Me.Lb时间2.Name = "Lb时间2"
        '
        'Lb时间1
        '
        resources.ApplyResources(Me.Lb时间1, "Lb时间1")
        Me.Lb时间1.ForeColor = System.Drawing.Color.White
        Me.Lb时间1.Name = "Lb时间1"
        '
        'Lb时间0
        '
        resources.ApplyResources(Me.Lb时间0, "Lb时间0")
        Me.Lb时间0.ForeColor = System.Drawing.Color.White
        Me.Lb时间0.Name = "Lb时间0"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.BkA
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Goldenrod
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'Lb3
        '
        resources.ApplyResources(Me.Lb3, "Lb3")
        Me.Lb3.ForeColor = System.Drawing.Color.White
        Me.Lb3.Name = "Lb3"
        '
        'Lb2
        '
        resources.ApplyResources(Me.Lb2, "Lb2")
        Me.Lb2.ForeColor = System.Drawing.Color.White
        Me.Lb2.Name = "Lb2"
        '
        'Lb1
        '
        resources.ApplyResources(Me.Lb1, "Lb1")
        Me.Lb1.ForeColor = System.Drawing.Color.White
        Me.Lb1.Name = "Lb1"
        '
        'Lb0
        '
        resources.ApplyResources(Me.Lb0, "Lb0")
        Me.Lb0.ForeColor = System.Drawing.Color.White
        Me.Lb0.Name = "Lb0"
        '
        'Lb4
        '
        resources.ApplyResources(Me.Lb4, "Lb4")
        Me.Lb4.ForeColor = System.Drawing.Color.White
        Me.Lb4.Name = "Lb4"
        '
        'Form1
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.Controls.Add(Me.GbShengJi)
        Me.Controls.Add(Me.GbBeiGuang)
        Me.Controls.Add(Me.GbDianJia)
        Me.Controls.Add(Me.PicShangBiao)
        Me.Controls.Add(Me.GbYuYan)
        Me.Controls.Add(Me.GbDianLiu)
        Me.Controls.Add(Me.GbDianYa)
        Me.Controls.Add(Me.GbLeiXing)
        Me.Controls.Add(Me.GbChuanKou)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GbGongLv)
        Me.Controls.Add(Me.GbZhiLing)
        Me.Controls.Add(Me.GBZhiLiu)
        Me.Controls.Add(Me.GbUsb)
        Me.Controls.Add(Me.GBJiaoLiu)
        Me.Controls.Add(Me.Gb放大)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.GbChuanKou.ResumeLayout(False)
        Me.GbLeiXing.ResumeLayout(False)
        Me.GbLeiXing.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GBJiaoLiu.ResumeLayout(False)
        Me.GBJiaoLiu.PerformLayout()
        Me.GBZhiLiu.ResumeLayout(False)
        Me.GBZhiLiu.PerformLayout()
        Me.GbUsb.ResumeLayout(False)
        Me.GbUsb.PerformLayout()
        Me.GbZhiLing.ResumeLayout(False)
        Me.GbDianLiu.ResumeLayout(False)
        Me.GbDianLiu.PerformLayout()
        Me.Gb电流坐标.ResumeLayout(False)
        CType(Me.Nd电流坐标, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDianLiu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GbDianYa.ResumeLayout(False)
        Me.GbDianYa.PerformLayout()
        Me.Gb电压坐标.ResumeLayout(False)
        CType(Me.Nd电压坐标, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDianYa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GbYuYan.ResumeLayout(False)
        Me.GbYuYan.PerformLayout()
        Me.GbBeiGuang.ResumeLayout(False)
        CType(Me.NBeiGuang, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GbDianJia.ResumeLayout(False)
        CType(Me.NDianJia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GbGongLv.ResumeLayout(False)
        Me.GbGongLv.PerformLayout()
        Me.Gb功率坐标.ResumeLayout(False)
        CType(Me.Nd功率坐标, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicGongLv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicShangBiao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GbShengJi.ResumeLayout(False)
        Me.Gb放大.ResumeLayout(False)
        Me.Gb放大.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
