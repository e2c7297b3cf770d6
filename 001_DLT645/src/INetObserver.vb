''' <summary>
''' Contract for observers that receive network data updates as VNetData.
''' </summary>
Public Interface INetObserver
    Sub DataUpdate(ByVal Data As VNetData)
End Interface
