''' <summary>
''' Wraps a System.IO.Ports.SerialPort and passes every block it reads to observers through
''' SerialDatas. Two read paths share the port. In upload mode the DataReceived handler waits
''' WaitValue milliseconds and then drains the port. Send(bytes) turns upload mode off, writes,
''' waits, drains the port itself, and reports a receive timeout when nothing came back. mPortLock
''' lets only one drain run at a time, and mIsUpLoad decides which path is live. OpenPort has to
''' succeed before any write, because SerialPort.Write throws on a closed port.
''' </summary>
Public Class SerialPortServer
    Inherits VSerial
    Public COMID As String
    Private ComHandle As IO.Ports.SerialPort
    ''' <summary>
    ''' Running totals of bytes sent and received; nothing in this class resets them.
    ''' </summary>
    Public SendBytes As Double
    Public ReceiveBytes As Double
    Public IsUse As Boolean
    Private mReadBufferSize As Integer = 4096
    Private mWriteBufferSize As Integer = 4096
    Private mReceiveTimeOut As Integer
    Private mSendTimeOut As Integer
    Private mTimeOutCount As Integer
    Public mIsOpen As Boolean
    Private mTimeOutMode As TimeOutMode
    Private thdEstimate As System.Threading.Thread
    ''' <summary>
    ''' True lets ComReceive publish incoming data; Send(bytes) sets it False, and it stays False
    ''' until IsUpLoad is set True again.
    ''' </summary>
    Private mIsUpLoad As Boolean = True
    Private mPortLock As New Object
    ''' <summary>
    ''' Settle time in milliseconds before either read path drains the port; the default 600 waits
    ''' about 0.6 s.
    ''' </summary>
    Private mWaitValue As Double = 600

    Public Property WaitValue() As Double
        Get
            Return mWaitValue
        End Get
        Set(ByVal value As Double)
            mWaitValue = value
        End Set
    End Property

    Public Property IsUpLoad() As Boolean
        Get
            Return mIsUpLoad
        End Get
        Set(ByVal value As Boolean)
            mIsUpLoad = value
        End Set
    End Property

    Public Property SerialTimeOutMode() As TimeOutMode
        Get
            Return mTimeOutMode
        End Get
        Set(ByVal value As TimeOutMode)
            mTimeOutMode = value
        End Set
    End Property

    ''' <summary>
    ''' 远端串口发送超时(单位：毫秒)
    ''' </summary>
    Public Overrides Property SendTimeOut() As Integer
        Get
            Return mSendTimeOut
        End Get
        Set(ByVal value As Integer)
            ' The value is only stored here; this class never applies it to the SerialPort.
            mSendTimeOut = value
        End Set
    End Property

    ''' <summary>
    ''' 远端串口接收超时(单位：毫秒)
    ''' </summary>
    Public Overrides Property ReceiveTimeOut() As Integer
        Get
            Return mReceiveTimeOut
        End Get
        Set(ByVal value As Integer)
            mReceiveTimeOut = value
        End Set
    End Property

    ''' <summary>
    ''' 获取或设置串口驱动程序内缓冲区的大小(单位：字节)
    ''' </summary>
    Public Property ReadBufferSize() As Integer
        Get
            Return mReadBufferSize
        End Get
        Set(ByVal value As Integer)
            mReadBufferSize = value
            ' SerialPort rejects a buffer size change while the port is open by throwing
            ' InvalidOperationException, and this setter does not catch it.
            If Not ComHandle Is Nothing Then
                ComHandle.ReadBufferSize = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' 获取或设置串口驱动程序的写入缓冲区大小(单位：字节)
    ''' </summary>
    Public Property WriteBufferSize() As Integer
        Get
            Return mWriteBufferSize
        End Get
        Set(ByVal value As Integer)
            mWriteBufferSize = value
            If Not ComHandle Is Nothing Then
                ComHandle.WriteBufferSize = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' 返回串口硬件设置参数
    ''' </summary>
    ''' <param name="COM">1.串口ID</param>
    ''' <param name="BaudRate">2.串口速率</param>
    ''' <param name="Parity">3.串口校验方式</param>
    ''' <param name="DataBits">4.串口数据位长</param>
    ''' <param name="StopBit">5.串口停止位长</param>
    Public Sub New(ByVal COM As String, ByVal BaudRate As Integer, ByVal Parity As IO.Ports.Parity, ByVal DataBits As Integer, ByVal StopBit As IO.Ports.StopBits)
        COMID = COM
        ComHandle = New System.IO.Ports.SerialPort(COM, BaudRate, Parity, DataBits, StopBit)
        ComHandle.ReadBufferSize = mReadBufferSize
        ComHandle.WriteBufferSize = mWriteBufferSize
        ' The event fires on the first byte; the handler then waits WaitValue so the rest of the
        ' frame can gather before a single read.
        ComHandle.ReceivedBytesThreshold = 1
        SerialDatas = New SerialData
        mTimeOutMode = TimeOutMode.Normal
        ' ComReceive runs on the SerialPort's event thread, not on the caller's thread.
        AddHandler ComHandle.DataReceived, AddressOf ComReceive
    End Sub

    ''' <summary>
    ''' 发送串口数据
    ''' </summary>
    ''' <param name="Data">数据包</param>
    Public Overrides Sub Send(ByVal Data As String)
        SendBytes = SendBytes + Data.Length
        ComHandle.Write(System.Text.Encoding.Default.GetBytes(Data), 0, System.Text.Encoding.Default.GetBytes(Data).Length)
    End Sub


    ''' <summary>
    ''' 发送串口数据字节数组
    ''' </summary>
    ''' <param name="Data">数据字节数组</param>
    Public Overrides Sub Send(ByVal Data() As Byte)
        If Not Data Is Nothing Then
            If Data.Length > 0 Then
                SendBytes = SendBytes + Data.Length
                Try
                    ' Clearing both buffers first drops stale bytes, so the drain after the delay
                    ' sees only the reply to this write; failures here are ignored.
                    ComHandle.DiscardOutBuffer()
                    ComHandle.DiscardInBuffer()
                Catch ex As Exception

                End Try
                ComHandle.Write(Data, 0, Data.Length)
                ' Turns off publishing from ComReceive so the reply is read and reported here
                ' instead of by the event handler.
                mIsUpLoad = False
                If mIsUpLoad = False Then
                    ' Delay pumps the message loop, so other queued UI work can run before the
                    ' read.
                    Delay(WaitValue)
                    mTimeOutCount = -1
                    mTimeOutMode = TimeOutMode.Normal
                    SyncLock mPortLock
                        ' Only bytes already buffered when the delay ends are read; a reply slower
                        ' than WaitValue is cut short.
                        Dim l As Integer = ComHandle.BytesToRead
                        If l > 0 Then
                            Dim TempData((l - 1)) As Byte
                            ComHandle.Read(TempData, 0, TempData.Length)
                            ReceiveBytes = ReceiveBytes + TempData.Length
                            SerialDatas.Data = TempData
                            SerialDatas.COMID = COMID
                            SerialDatas.TimeOut = TimeOutMode.Normal
                            SerialDatas.DataUpdate()
                        Else
                            ' A silent port is reported as ReceiveTimeOut with Data Nothing, so
                            ' observers must check TimeOut before using Data.
                            SerialDatas.Data = Nothing
                            SerialDatas.COMID = COMID
                            SerialDatas.TimeOut = TimeOutMode.ReceiveTimeOut
                            SerialDatas.DataUpdate()
                        End If
                    End SyncLock
                End If
            End If
        End If
    End Sub



    Public Sub AutoSend(ByVal Data() As Byte)
        If Not Data Is Nothing Then
            If Data.Length > 0 Then
                SendBytes = SendBytes + Data.Length
                ComHandle.Write(Data, 0, Data.Length)
            End If
        End If
    End Sub
    ''' <summary>
    ''' 串口接收事件
    ''' </summary>
    Private Sub ComReceive(ByVal Com As Object, ByVal e As IO.Ports.SerialDataReceivedEventArgs)
        ' Any exception from the wait, read or publish is swallowed, so that event publishes
        ' nothing.
        Try
            If mIsUpLoad = True Then
                ' EOF events are ignored; only character events lead to a read.
                If e.EventType = IO.Ports.SerialData.Chars Then
                    Delay(WaitValue)
                    mTimeOutCount = -1
                    mTimeOutMode = TimeOutMode.Normal
                    SyncLock mPortLock
                        ' This is checked again under the lock because Send may have cleared
                        ' upload mode during the delay, and then Send owns the reply.
                        If mIsUpLoad = True Then
                            Dim TempDataReceive() As Byte
                            Dim l As Integer = CType(Com, IO.Ports.SerialPort).BytesToRead
                            ' If an earlier drain already emptied the port, l is 0 and ReDim(-1)
                            ' gives an empty array, which is still published as Normal.
                            ReDim TempDataReceive(l - 1)
                            CType(Com, IO.Ports.SerialPort).Read(TempDataReceive, 0, TempDataReceive.Length)
                            ReceiveBytes = ReceiveBytes + TempDataReceive.Length
                            SerialDatas.Data = TempDataReceive
                            SerialDatas.COMID = COMID
                            SerialDatas.TimeOut = TimeOutMode.Normal
                            SerialDatas.DataUpdate()
                        End If
                    End SyncLock
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 关闭串口
    ''' </summary>
    Public Overrides Function ClosePort() As Boolean
        Try
            ' mIsOpen is cleared only when Close succeeds; a throw returns False and leaves it
            ' unchanged.
            ComHandle.Close()
            mIsOpen = False
            mTimeOutMode = TimeOutMode.Normal
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 打开串口
    ''' </summary>
    Public Overrides Function OpenPort() As Boolean
        Try
            ' An already open port returns False, the same result as a failed open.
            If ComHandle.IsOpen = False Then
                ComHandle.Open()
                mIsOpen = True
            Else
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub Delay(ByRef Interval As Double)
        Dim s As System.DateTime = System.DateTime.Now
        Dim d As Double
        ' Interval is in milliseconds, and a tick is 100 ns, so there are 10,000 ticks per ms; 600
        ' becomes 6,000,000 ticks.
        d = Interval * 10000
        ' The loop busy-waits on the wall clock and calls DoEvents on each pass, so the calling
        ' thread stays busy for the whole interval.
        While System.DateTime.Now.Ticks - s.Ticks < d
            Application.DoEvents()
        End While
    End Sub
End Class
