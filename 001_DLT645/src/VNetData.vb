''' <summary>
''' Network counterpart of VSerialData. ObserverList is left as Nothing here, so subclasses must
''' create it. SourceIP and SourcePort describe the sender, while IP and Port describe the host.
''' </summary>
Public MustInherit Class VNetData
    Protected ObserverList As List(Of INetObserver)

    Public MustOverride Sub Add(ByVal NewObserver As INetObserver)
    Public MustOverride Sub Remove(ByVal Observer As INetObserver)
    Public MustOverride Sub DataUpdate()

    ''' <summary>
    ''' 发送数据的源IP地址 天线消息用
    ''' </summary>
    Public MustOverride Property SourceIP() As String
    ''' <summary>
    ''' 发送数据的源端口 天线消息用
    ''' </summary>
    Public MustOverride Property SourcePort() As Integer
    ''' <summary>
    ''' 接收到的数据
    ''' </summary>
    Public MustOverride Property Data() As Byte()

    ''' <summary>
    ''' 发送的数据主机IP
    ''' </summary>
    Public MustOverride Property IP() As String
    ''' <summary>
    ''' 发送的数据主机端口
    ''' </summary>
    Public MustOverride Property Port() As Integer

    ''' <summary>
    ''' 发生超时的状态
    ''' </summary>
    Public MustOverride Property TimeOut() As TimeOutMode

End Class
