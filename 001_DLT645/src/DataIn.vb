''' <summary>
''' 数据处理输入：回复帧的数据域（已减33H）及其对应的命令行（BasicOrder/RealOrder）
''' </summary>
Public Class DataIn
    Public Data() As Byte
    Public OrderRow() As DataRow
End Class
