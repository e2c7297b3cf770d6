''' <summary>
''' 一个数据项的值：数据值、数据项名称、命令序号
''' </summary>
Public Class DataOut2
    Public DataValue As String
    Public DataName As String
    Public OrderID As String
End Class
