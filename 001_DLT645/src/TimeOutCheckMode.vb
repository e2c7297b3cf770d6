''' <summary>
''' Names the phase a timeout check applies to, with fixed values 0–2.
''' </summary>
Public Enum TimeOutCheckMode
    SendMode = 0
    ReceiveMode = 1
    Normal = 2
End Enum
