''' <summary>
''' Selects whether serial traffic is displayed as hex or as text.
''' </summary>
Public Enum NetCommStyle
    Hex
    Asc
End Enum
