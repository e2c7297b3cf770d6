''' <summary>
''' Holds the state of one TCP client: its address, port, numeric ID, DNS name, gateway style text,
''' the Socket it is connected on, an online flag, and three timeout figures with a flag for time
''' checking. Every member is a plain read/write property over its private field. There are no
''' checks, no events and no link between members, so a value changes only when code using the class
''' assigns it. Until then, numbers read 0, flags read False, and the strings and socket read
''' Nothing. The class never opens, reads, writes or closes ClientSocket, so the code that assigns
''' it keeps ownership of that socket and its lifetime. The field comments give TimeOut in minutes,
''' but nothing here enforces units or ranges, and any counting against TimeOut, TimeOutCount or
''' TimeOutNum must be done by the code using the class.
''' </summary>
Public Class GPRSTCPClient
    'Client IP address
    Private mClientIP As String
    'Client Port
    Private mClientPort As Integer
    'Client Term_ID
    Private mClientID As Long
    'User access dnsname
    Private mDnsName As String
    'GPRS Gate Way style like ChinaMobile or ChinaUnicom
    Private mGPRSStyle As String
    'Client Socket
    Private mClientSocket As System.Net.Sockets.Socket

    'timeoutCount
    Private mTimeOutCount As Integer
    'timeout: minutes
    Private mTimeOut As Integer
    '超时次数为0时ID使用的时间
    Private mTimeOutNum As Integer
    ''''不再监测,上面3项自动监测
    Private mIsTimeCheck As Boolean
    Private mIsOnline As Boolean


     
    Public Property IsOnline() As Boolean
        Get
            Return mIsOnline
        End Get
        Set(ByVal value As Boolean)
            mIsOnline = value
        End Set
    End Property


    Public Property IsTimeCheck() As Boolean
        Get
            Return mIsTimeCheck
        End Get
        Set(ByVal value As Boolean)
            mIsTimeCheck = value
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

    Public Property TimeOut() As Integer
        Get
            Return mTimeOut
        End Get
        Set(ByVal value As Integer)
            mTimeOut = value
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

    Public Property DnsName() As String
        Get
            Return mDnsName
        End Get
        Set(ByVal value As String)
            mDnsName = value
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

    Public Property ClientSocket() As System.Net.Sockets.Socket
        Get
            Return mClientSocket
        End Get
        Set(ByVal value As System.Net.Sockets.Socket)
            mClientSocket = value
        End Set
    End Property

End Class
