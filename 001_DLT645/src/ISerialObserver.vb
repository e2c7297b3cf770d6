''' <summary>
''' Contract for observers that receive serial data updates as VSerialData.
''' </summary>
Public Interface ISerialObserver
    Sub DataUpdate(ByVal Data As VSerialData)
End Interface
