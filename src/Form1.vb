' Declares the fields of a Windows Forms window. They include a serial port, a Windows Forms timer
' and many buttons, labels, text boxes, group boxes, picture boxes, numeric up-downs, a combo box
' and radio buttons, each declared WithEvents so handlers can bind to them with Handles clauses.
' The constructor runs InitializeComponent, and Dispose releases the components container before
' the base form. Alongside the controls the class holds private byte and integer state and public
' drawing state: three bitmaps, three Graphics objects, three pens, several Point arrays and a
' Boolean flag, all shared by any code of the class that reads or assigns them.
Imports System.Timers
Imports System.Threading.Thread
Imports System.Windows


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent runs first here, so any code added to this constructor that reads or
    ''' changes a control field belongs after that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the components container
        ' throws, so the form's own window and resources are released either way.
        Try
            ' Managed objects are touched only on the explicit path, where disposing is True; on
            ' the False path the container is left alone. A container that is Nothing is skipped
            ' rather than dereferenced.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because the SerialPort is declared WithEvents, a Handles clause elsewhere in the class can
    ''' attach to its events, and assigning a new object to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Sp As System.IO.Ports.SerialPort
    Friend WithEvents T1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The timer is fully qualified as the Windows Forms timer so it does not clash with
    ''' System.Timers.Timer, which the Imports at the top bring in. Its Tick event is raised on the
    ''' UI thread, so a handler can touch controls directly.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents T2 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents GbChuanKou As System.Windows.Forms.GroupBox
    Friend WithEvents ButChuanKou As System.Windows.Forms.Button
    Friend WithEvents CbChuanKou As System.Windows.Forms.ComboBox
    Friend WithEvents GbLeiXing As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GBJiaoLiu As System.Windows.Forms.GroupBox
    Friend WithEvents LbGongLvYinSu As System.Windows.Forms.Label
    Friend WithEvents LbGongLv As System.Windows.Forms.Label
    Friend WithEvents LbDianLiu As System.Windows.Forms.Label
    Friend WithEvents LbDianYa As System.Windows.Forms.Label
    Friend WithEvents LbDianJiaSheZhi As System.Windows.Forms.Label
    Friend WithEvents LbLeiJiDianFei As System.Windows.Forms.Label
    Friend WithEvents LbErYangHuaTan As System.Windows.Forms.Label
    Friend WithEvents LbJiNeiWenDu As System.Windows.Forms.Label
    Friend WithEvents LbJiaoLiuPinLv As System.Windows.Forms.Label
    Friend WithEvents LbLeiJiDianLiang As System.Windows.Forms.Label
    Friend WithEvents GbZhiLing As System.Windows.Forms.GroupBox
    Friend WithEvents ButSheZhiDianJia As System.Windows.Forms.Button
    Friend WithEvents ButSheZhiBeiGuang As System.Windows.Forms.Button
    Friend WithEvents ButXia As System.Windows.Forms.Button
    Friend WithEvents ButShang As System.Windows.Forms.Button
    Friend WithEvents ButQuanBuQingLing As System.Windows.Forms.Button
    Friend WithEvents ButShiJianQingLing As System.Windows.Forms.Button
    Friend WithEvents ButRongLiangQingLing As System.Windows.Forms.Button
    Friend WithEvents ButDianLiangQingLing As System.Windows.Forms.Button
    Friend WithEvents ButShuaXin As System.Windows.Forms.Button
    Friend WithEvents GbDianLiu As System.Windows.Forms.GroupBox
    Friend WithEvents PicDianLiu As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents GbDianYa As System.Windows.Forms.GroupBox
    Friend WithEvents PicDianYa As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents GbYuYan As System.Windows.Forms.GroupBox
    Friend WithEvents RbEnglish As System.Windows.Forms.RadioButton
    Friend WithEvents RbChina As System.Windows.Forms.RadioButton
    Friend WithEvents GBZhiLiu As System.Windows.Forms.GroupBox
    Friend WithEvents LbZhiLiuDianJiaSheZhi As System.Windows.Forms.Label
    Friend WithEvents LbZhiLiuLeiJiDianFei As System.Windows.Forms.Label
    Friend WithEvents LbZhiLiuErYangHuaTan As System.Windows.Forms.Label
    Friend WithEvents LbZhiLiuJiNeiWenDu As System.Windows.Forms.Label
    Friend WithEvents LbZhiLiuJiShi As System.Windows.Forms.Label
    Friend WithEvents LbZhiLiuLeiJiDianLiang As System.Windows.Forms.Label
    Friend WithEvents LbZhiLiuLeiJiRongLiang As System.Windows.Forms.Label
    Friend WithEvents LbZhiLiuGongLv As System.Windows.Forms.Label
    Friend WithEvents LbZhiLiuDianLiu As System.Windows.Forms.Label
    Friend WithEvents LbZhiLiuDianYa As System.Windows.Forms.Label
    Friend WithEvents GbBeiGuang As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so storing it in a Byte or Integer needs a conversion,
    ''' which fails if the value lies outside that type's range.
    ''' </summary>
    Friend WithEvents NBeiGuang As System.Windows.Forms.NumericUpDown
    Friend WithEvents LbBeiGuang As System.Windows.Forms.Label
    Friend WithEvents ButBeiGuangExit As System.Windows.Forms.Button
    Friend WithEvents ButBeiGuangOk As System.Windows.Forms.Button
    Friend WithEvents GbDianJia As System.Windows.Forms.GroupBox
    Friend WithEvents ButDianJiaExit As System.Windows.Forms.Button
    Friend WithEvents ButDianJiaOk As System.Windows.Forms.Button
    Friend WithEvents NDianJia As System.Windows.Forms.NumericUpDown
    Friend WithEvents LbUsb As System.Windows.Forms.Label
    Friend WithEvents LbZhiLiu As System.Windows.Forms.Label
    Friend WithEvents LbJiaoLiu As System.Windows.Forms.Label
    Friend WithEvents GbUsb As System.Windows.Forms.GroupBox
    Friend WithEvents LbUSBDJian As System.Windows.Forms.Label
    Friend WithEvents LbUSBDJia As System.Windows.Forms.Label
    Friend WithEvents LbUSBJiNeiWenDu As System.Windows.Forms.Label
    Friend WithEvents LbUSBJiShi As System.Windows.Forms.Label
    Friend WithEvents LbUSBLeiJiDianLiang As System.Windows.Forms.Label
    ''' <summary>
    ''' Visual Basic accepts Unicode letters in identifiers, so these Chinese-named controls are
    ''' referenced exactly as spelled.
    ''' </summary>
    Friend WithEvents Txt电压 As System.Windows.Forms.TextBox
    Friend WithEvents Txt电流 As System.Windows.Forms.TextBox
    Friend WithEvents Txt功率 As System.Windows.Forms.TextBox
    Friend WithEvents Gb电压坐标 As System.Windows.Forms.GroupBox
    Friend WithEvents But电压坐标返回 As System.Windows.Forms.Button
    Friend WithEvents But电压坐标确认 As System.Windows.Forms.Button
    Friend WithEvents Nd电压坐标 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Gb电流坐标 As System.Windows.Forms.GroupBox
    Friend WithEvents But电流返回 As System.Windows.Forms.Button
    Friend WithEvents But电流坐标确认 As System.Windows.Forms.Button
    Friend WithEvents Nd电流坐标 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Gb功率坐标 As System.Windows.Forms.GroupBox
    Friend WithEvents But功率返回 As System.Windows.Forms.Button
    Friend WithEvents But电流确认 As System.Windows.Forms.Button
    Friend WithEvents Nd功率坐标 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Gb放大 As System.Windows.Forms.GroupBox
    Friend WithEvents Lb时间5 As System.Windows.Forms.Label
    Friend WithEvents Lb时间4 As System.Windows.Forms.Label
    Friend WithEvents Lb时间3 As System.Windows.Forms.Label
    Friend WithEvents Lb时间2 As System.Windows.Forms.Label
    Friend WithEvents Lb时间1 As System.Windows.Forms.Label
    Friend WithEvents Lb时间0 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Lb3 As System.Windows.Forms.Label
    Friend WithEvents Lb2 As System.Windows.Forms.Label
    Friend WithEvents Lb1 As System.Windows.Forms.Label
    Friend WithEvents Lb0 As System.Windows.Forms.Label
    Friend WithEvents Lb4 As System.Windows.Forms.Label
    Friend WithEvents But放大返回 As System.Windows.Forms.Button

    ''' <summary>
    ''' These fields have no initializer: Tp and i start at 0, while Du and Fa stay Nothing until
    ''' assigned, so indexing them before that throws NullReferenceException.
    ''' </summary>
    Private Tp As Byte
    Private Du As Byte() '所有数据
    Private Fa As Byte() ' 发送
    Private i As Integer

    '********坐标放大**********
    Public BmDianYa As Bitmap
    ''' <summary>
    ''' These bitmaps are Public, so code outside the class can read or replace them, and each
    ''' starts as Nothing.
    ''' </summary>
    Public BmDianLiu As Bitmap
    Public BmGongLv As Bitmap

    ''' <summary>
    ''' Each Graphics field stays Nothing until something assigns it, so a drawing call made before
    ''' then throws.
    ''' </summary>
    Public GDianYa As Graphics
    Public GDianLiu As Graphics
    Public GGongLv As Graphics

    ''' <summary>
    ''' Like the bitmaps and Graphics objects, these pens begin as Nothing and must be created
    ''' before any line is drawn with them.
    ''' </summary>
    Public HuaDianYa As Pen
    Public HuaDianLiu As Pen
    Public HuaGongLv As Pen

    ''' <summary>
    ''' Empty parentheses make these array references, not sized arrays. Each stays Nothing until an
    ''' array is assigned, and that array's Length then sets how many points a drawing call over it
    ''' receives.
    ''' </summary>
    Public DianYa() As Point
    Public DianLiu() As Point
    Public GongLv() As Point

    ''' <summary>
    ''' This second set of Point arrays is separate from the first. Because arrays are references,
    ''' assigning one to another makes both names share the same points rather than copying them.
    ''' </summary>
    Public DianYaXianShi() As Point
    Public DianLiuXianShi() As Point
    Public GongLvXianShi() As Point

    ''' <summary>
    ''' This is also only an array reference: resizing it with ReDim without Preserve drops any
    ''' points it held.
    ''' </summary>
    Public 电压放大() As Point

    Public 电流放大() As Point

    Public 功率放大() As Point


    ''' <summary>
    ''' A Boolean field defaults to False, so this flag reads False until some code sets it.
    ''' </summary>
    Public 放大标志 As Boolean
End Class
