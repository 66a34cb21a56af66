Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "变量定义区"

#End Region

End Class
