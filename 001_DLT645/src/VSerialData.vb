''' <summary>
''' 使用观察者模式传递串口数据及其他不需要IP和端口(前端串口)使用类
''' </summary>
Public MustInherit Class VSerialData
    ''' <summary>
    ''' Left as Nothing here and created by subclasses. Data, COMID and TimeOut are set together
    ''' before each DataUpdate, so observers should read them during the callback.
    ''' </summary>
    Protected ObserverList As List(Of ISerialObserver)

    ''' <summary>
    ''' 获取/设置数据
    ''' </summary>
    Public MustOverride Property Data() As Byte()

    ''' <summary>
    ''' 获取/设置串口ID
    ''' </summary>
    Public MustOverride Property COMID() As String

    ''' <summary>
    ''' 发生超时的状态
    ''' </summary>
    Public MustOverride Property TimeOut() As TimeOutMode

    ''' <summary>
    ''' 添加观察者
    ''' </summary>
    Public MustOverride Sub Add(ByVal NewObserver As ISerialObserver)

    ''' <summary>
    ''' 删除观察者
    ''' </summary>
    Public MustOverride Sub Remove(ByVal Observer As ISerialObserver)

    ''' <summary>
    ''' 更新数据
    ''' </summary>
    Public MustOverride Sub DataUpdate()
End Class
