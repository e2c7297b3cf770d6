' Pairs a remote IP string with the socket used for that peer, as plain read-write properties.
Imports System.Net.Sockets
Public Class ReceiveInfo
    Private mIP As String
    Private mWorkSocket As Socket

    Public Property IP() As String
        Get
            Return mIP
        End Get
        Set(ByVal Value As String)
            mIP = Value
        End Set
    End Property

    ''' <summary>
    ''' Stores the given socket reference only; nothing here opens or closes it.
    ''' </summary>
    Public Property WorkSocket() As Socket
        Get
            Return mWorkSocket
        End Get
        Set(ByVal Value As Socket)
            mWorkSocket = Value
        End Set
    End Property
End Class
