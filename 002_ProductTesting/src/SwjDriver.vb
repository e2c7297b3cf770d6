''' <summary>
''' The base class EX8SwitchOut2Driver names. No file holds it and the driver uses none of its
''' members, so it stands empty.
''' </summary>
Public Class SwjDriver
End Class
