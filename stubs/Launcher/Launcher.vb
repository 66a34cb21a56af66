' Stand-in for the Windows serial driver's event thread, for this machine only (see README).
' Mono on Linux never raises SerialPort.DataReceived. This launcher runs the real program in
' this process, through its own entry point, and while the main form's port Sp is open and bytes
' wait, raises Sp's DataReceived from a background thread, as Windows would. It runs from the
' program's output folder: the build copies the program beside it.
Imports System.IO.Ports
Imports System.Reflection
Imports System.Windows.Forms

Public Module Launcher
    <STAThread>
    Sub Main(ByVal args As String())
        Dim events As New Thread(AddressOf RaiseWhileBytesWait)
        events.IsBackground = True
        events.Start()
        GetType(电能表测试程序.Form1).Assembly.EntryPoint.Invoke(Nothing, New Object() {args})
    End Sub

    Private Sub RaiseWhileBytesWait()
        Dim port As SerialPort = Nothing
        Do
            Thread.Sleep(20)
            Try
                If port Is Nothing AndAlso Application.OpenForms.Count > 0 Then
                    Dim main As Form = Application.OpenForms(0)
                    port = main.GetType().GetProperty("Sp", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(main)
                End If
                If port IsNot Nothing AndAlso port.IsOpen AndAlso port.BytesToRead > 0 Then RaiseDataReceived(port)
            Catch ex As Exception
                Console.Error.WriteLine(If(ex.InnerException, ex))
            End Try
        Loop
    End Sub

    ''' <summary>Raises port's DataReceived on the calling thread, through Mono's own OnDataReceived.</summary>
    Public Sub RaiseDataReceived(ByVal port As SerialPort)
        Dim args As Object = Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Object() {SerialData.Chars}, Nothing)
        GetType(SerialPort).GetMethod("OnDataReceived", BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Type() {args.GetType()}, Nothing).Invoke(port, New Object() {args})
    End Sub
End Module
