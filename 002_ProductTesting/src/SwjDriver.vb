''' <summary>
''' The base class of EX8SwitchOut2Driver. The driver uses none of its members, so it is empty.
''' </summary>
Public Class SwjDriver
End Class
