''' <summary>
''' Base contract for serial transports: open and close, send bytes or text, timeout settings, and
''' the SerialDatas publisher that carries received data to observers.
''' </summary>
Public MustInherit Class VSerial
    Public SerialDatas As VSerialData
    Public MustOverride Function OpenPort() As Boolean
    Public MustOverride Function ClosePort() As Boolean
    Public MustOverride Sub Send(ByVal Data() As Byte)
    Public MustOverride Sub Send(ByVal Data As String)


    ''' <summary>
    ''' 远端串口接收超时(单位：毫秒)
    ''' </summary>
    Public MustOverride Property ReceiveTimeOut() As Integer

    ''' <summary>
    ''' 远端串口发送超时(单位：毫秒)
    ''' </summary>
    Public MustOverride Property SendTimeOut() As Integer
End Class
