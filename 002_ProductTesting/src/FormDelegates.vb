' The delegates that the test forms declare for their receive event and their UI updates; the
' forms that declare none of their own use these.
Public Delegate Sub ReceiveDEventHandler(ByVal ID As Long, ByVal data() As Byte)
Public Delegate Sub ShowMsgStr(ByVal GPRSID As Long, ByVal ReceBytes() As Byte)
Public Delegate Sub ChangeText(ByVal lv As ListView, ByVal Hsh As Dictionary(Of String, String))
