''' <summary>
''' Empty form class that declares no members of its own.
''' </summary>
Public Class Frm9060A

End Class
