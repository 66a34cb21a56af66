' Holds public fields that any code in the project can read and write, among them the ten-element
' byte array 控制 (indices 0–9), unsized Double and String arrays, and Long and Integer counters. It
' also holds two helpers: Sleep waits while keeping the UI responsive, and WriteResourceFile
' copies an embedded executable to disk and starts it.
Imports System.Threading.Thread
Imports System.Diagnostics.Process
Imports System.IO
Imports System.Drawing.Imaging
Module Module1
    Public 设备类型 As Integer
    Public 控制(9) As Byte
    Public ZhiLiuBeiGuang As Integer
    Public JiaoLiuBeiGuang As Integer
    Public UsbBeiGuang As Integer
    Public ZhiLiuDianJia As Double '单相电价
    Public JiaoLiuDianJia As Double '三相电价
    Public DianYaJiShi As Long
    Public DianLiuJiShi As Long
    Public GongLvJiShi As Long
    Public 初始化 As Boolean
    Public DianLiuZhi() As Double
    Public DianYaZhi() As Double
    Public GongLvZhi() As Double
    Public ShiJian() As String
    Public DJia() As Double
    Public DJian() As Double
    Public JiaoLiuDianLiang() As Double
    Public JiaoLiuErYangHuaTan() As Double
    Public ZhiLiuRongLiang() As Double
    Public ZhiLiuDianLiang() As Double
    Public ZhiLiuErYangHuaTan() As Double
    Public XuHao As Long
    Public 电压缩放 As Double
    Public 电流缩放 As Double
    Public 功率缩放 As Double
    Public 电压起始 As Integer
    Public 电流起始 As Integer
    Public 功率起始 As Integer
    Public 电流曲线单位 As Double
    Public 功率曲线单位 As Double
    Public 电压曲线单位 As Double
    Public 时间曲线单位 As Double
    Public IsOk As Boolean
    Public Wt As System.IO.StreamWriter
    Public 电价 As Double
    Public 电流缩放比例 As Integer
    Public 是否计时 As Boolean
    Public 计时 As Long
    Public 时 As Integer
    Public 分 As Integer
    Public 秒 As Integer
    ''' <summary>
    ''' Busy-waits for Interval milliseconds while pumping messages, e.g. 500 gives 5,000,000 ticks.
    ''' The CPU stays busy throughout, and events handled during the wait can run code re-entrantly.
    ''' </summary>
    Public Sub Sleep(ByVal Interval)
        Dim Dt As DateTime = Date.Now
        Dim T As Long = Interval * TimeSpan.TicksPerMillisecond
        While (Date.Now.Ticks - Dt.Ticks) < T
            Application.DoEvents()
        End While
    End Sub
    ''' <summary>释放程序</summary>
    Public Sub WriteResourceFile()
        Dim Tmp As Integer
        Dim ResourceName As String = "IAP_Demo.exe"
        Dim b(0) As Byte
        Dim fs As System.IO.FileStream = Nothing
        Try
            Dim asm As System.Reflection.Assembly
            asm = System.Reflection.Assembly.GetExecutingAssembly
            Dim s As System.IO.Stream
            ' The resource name is the assembly name, a dot, and IAP_Demo.exe. If no such resource
            ' exists, the stream is Nothing and ReadByte throws into the general handler below.
            s = asm.GetManifestResourceStream(asm.GetName.Name + "." + ResourceName)
            ' Tp.exe is created, or overwritten, in the current working directory.
            fs = System.IO.File.Create("Tp.exe")
            Do
                ' Copies one byte per call until ReadByte returns -1 at the end of the stream.
                Tmp = s.ReadByte
                If Tmp = -1 Then Exit Do
                b(0) = System.Convert.ToByte(Tmp)
                fs.Write(b, 0, b.Length)
            Loop
            fs.Close()
            fs.Dispose()
            s.Close()
        Catch ex As System.IO.IOException
            MsgBox("升级程序已打开！ ", vbCritical)
            Return
        Catch ex1 As Exception
            MsgBox("打开文件失败! " & ex1.Message, vbCritical)
            Return
        Finally
            If fs IsNot Nothing Then fs.Close()
        End Try
        Try
            ' The launch runs only after a successful copy, since both catch blocks return first.
            System.Diagnostics.Process.Start("Tp.exe")
        Catch ex2 As Exception
            MsgBox(ex2.Message)
        End Try
    End Sub
End Module
