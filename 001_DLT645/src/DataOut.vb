''' <summary>
''' 数据处理输出：DataDeal0 解出的帧信息，DataDeal2/DJDataDeal 解出的各数据项
''' </summary>
Public Class DataOut
    Public IsSuccess As Boolean
    Public ErrorInfo As String
    Public Addr As String
    Public KZM As Byte
    Public IsHx As Boolean
    Public DI As String
    Public Data() As Byte
    Public DataValue() As DataOut2
End Class
