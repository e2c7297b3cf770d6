''' <summary>
''' Holds the state of one UDP terminal: its address, port, numeric ID and gateway style text, a
''' timeout trio (TimeOut, TimeOutCount, TimeOutNum), a delay trio (DelayTime, DelayNum,
''' DelayCount), a Status code and a GType code. Unlike GPRSTCPClient it keeps no socket and no
''' online flag, so the terminal's endpoint is only the ClientIP and ClientPort pair. Every property
''' reads and writes its private field directly, with no validation and no side effects; numbers
''' start at 0 and strings at Nothing. The field comments say Status is used to judge a terminal's
''' timeout and that the delay fields time and count the delaying of one terminal. No member here
''' ties these values together, so what Status or GType values mean and how the counters advance is
''' left entirely to the code that uses the class.
''' </summary>
Public Class GPRSUdpClient

    'Client IP address
    Private mClientIP As String
    'Client Port
    Private mClientPort As Integer
    'Client Term_ID
    Private mClientID As Long
    'GPRS Gate Way style like ChinaMobile or ChinaUnicom
    Private mGPRSStyle As String

    Private mTimeOut As Integer
    Private mTimeOutCount As Integer
    Private mTimeOutNum As Integer
    '判断一台终端延时时间
    Private mDelayTime As Integer
    '判断延时一台终端的次数
    Private mDelayNum As Integer
    Private mDelayCount As Integer

    '终端状态，用以判定超时时间
    Private mStatus As Integer
    Private mGType As Integer

    Public Property GType() As Integer
        Get
            Return mGType
        End Get
        Set(ByVal value As Integer)
            mGType = value
        End Set
    End Property
    Public Property Status() As Integer
        Get
            Return mStatus
        End Get
        Set(ByVal value As Integer)
            mStatus = value
        End Set
    End Property

    Public Property DelayTime() As Integer
        Get
            Return mDelayTime
        End Get
        Set(ByVal value As Integer)
            mDelayTime = value
        End Set
    End Property

    Public Property DelayNum() As Integer
        Get
            Return mDelayNum
        End Get
        Set(ByVal value As Integer)
            mDelayNum = value
        End Set
    End Property

    Public Property DelayCount() As Integer
        Get
            Return mDelayCount
        End Get
        Set(ByVal value As Integer)
            mDelayCount = value
        End Set
    End Property

    Public Property TimeOut() As Integer
        Get
            Return mTimeOut
        End Get
        Set(ByVal value As Integer)
            mTimeOut = value
        End Set
    End Property

    Public Property TimeOutCount() As Integer
        Get
            Return mTimeOutCount
        End Get
        Set(ByVal value As Integer)
            mTimeOutCount = value
        End Set
    End Property

    Public Property TimeOutNum() As Integer
        Get
            Return mTimeOutNum
        End Get
        Set(ByVal value As Integer)
            mTimeOutNum = value
        End Set
    End Property

    Public Property ClientIP() As String
        Get
            Return mClientIP
        End Get
        Set(ByVal value As String)
            mClientIP = value
        End Set
    End Property

    Public Property ClientPort() As Integer
        Get
            Return mClientPort
        End Get
        Set(ByVal value As Integer)
            mClientPort = value
        End Set
    End Property

    Public Property ClientID() As Long
        Get
            Return mClientID
        End Get
        Set(ByVal value As Long)
            mClientID = value
        End Set
    End Property


    Public Property GPRSStyle() As String
        Get
            Return mGPRSStyle
        End Get
        Set(ByVal value As String)
            mGPRSStyle = value
        End Set
    End Property

End Class
