''' <summary>
''' Kinds of timeout state, numbered implicitly 0, 1, 2 in declaration order.
''' </summary>
Public Enum TimeOutMode
    SendTimeOut
    ReceiveTimeOut
    Normal
End Enum
