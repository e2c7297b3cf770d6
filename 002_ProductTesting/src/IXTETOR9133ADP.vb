''' <summary>
''' IXTETOR9133ADP(目录简称 IXTETOR9133DP) 三相智能电力仪表驱动(Modbus RTU)。按 Frm9011D 对它的调用写成，
''' 与 IXTETOR9033D 同一形制。寄存器(03读/10写)：0000×7 搜索(U0,I0,Ubb,Ibb,版本×100,地址,型号编号)，
''' 0002×2 变比，0010×10 基本参数，0100×28 电参数，0200×8 电能(4个32位,0.01kWh，10写入设置)，
''' 0800 清电能(写通道号)。同长度的读回复按最后发出的读命令区分。
''' </summary>
Public Class IXTETOR9133ADP

    Public Enum CommandType
        SingleSearch = 1
        ReadBB
        ReadBasicPara
        ReadElec
        ReadModelBasicPara
        SetModelBasicPara
        SetElec
        ClearElec
    End Enum

    Public Class ModuleValue
        Public DataType As CommandType
        Public Addr As Integer
        Public U0 As Integer = 220
        Public I0 As Integer = 5
        Public Ubb As Integer = 1
        Public Ibb As Integer = 1
        Public BBH As String     '版本号
        Public ModelName As String '设备名称
        Public ValueHsh As New Dictionary(Of String, String)
        Public GatherTime As String
        Public DNArr As New ArrayList
        Public BtlIndex As Integer
        Public ParityIndex As Integer
        Public DataUpdateTime As Double
        Public DemandMeterTimer As Double
    End Class

    Private Shared LastCmd As CommandType

    Private Const ParaNames As String = "电压不平衡度,A相电压,B相电压,C相电压,AB相电压,BC相电压,CA相电压,A相电流,B相电流,C相电流,零序电流,有功功率,无功功率,视在功率,功率因数,频率,A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,A相功率因数,B相功率因数,C相功率因数"

    Private Function Rd(ByVal Addr As Integer, ByVal Start As Integer, ByVal Count As Integer, ByVal Cmd As CommandType) As Byte()
        LastCmd = Cmd
        Dim B() As Byte = {Addr, 3, Start \ 256, Start Mod 256, 0, Count}
        Return AddCrc(B)
    End Function

    Private Function Wr(ByVal Addr As Integer, ByVal Start As Integer, ByVal Values() As Integer) As Byte()
        Dim B(6 + 2 * Values.Length) As Byte
        B(0) = Addr
        B(1) = &H10
        B(2) = Start \ 256
        B(3) = Start Mod 256
        B(4) = 0
        B(5) = Values.Length
        B(6) = 2 * Values.Length
        For i As Integer = 0 To Values.Length - 1
            B(7 + 2 * i) = (Values(i) And &HFFFF) \ 256
            B(8 + 2 * i) = Values(i) And &HFF
        Next
        Return AddCrc(B)
    End Function

    Public Function SingleSearch(ByVal Addr As Integer) As Byte()
        Return Rd(Addr, &H0, 7, CommandType.SingleSearch)
    End Function
    Public Function ReadBB(ByVal Addr As Integer) As Byte()
        Return Rd(Addr, &H2, 2, CommandType.ReadBB)
    End Function
    Public Function ReadBasicPara(ByVal Addr As Integer) As Byte()
        Return Rd(Addr, &H100, 28, CommandType.ReadBasicPara)
    End Function
    Public Function ReadElec(ByVal Addr As Integer) As Byte()
        Return Rd(Addr, &H200, 8, CommandType.ReadElec)
    End Function
    Public Function ReadModelBasicPara(ByVal Addr As Integer) As Byte()
        Return Rd(Addr, &H10, 10, CommandType.ReadModelBasicPara)
    End Function
    Public Function SetModelBasicPara(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Return Wr(Addr, &H10, New Integer() {mv.Addr, mv.BtlIndex, mv.ParityIndex, mv.Ubb, mv.Ibb, mv.DataUpdateTime, mv.DemandMeterTimer, 0, 0, 0})
    End Function
    '设置电能: DNArr 四个值(kWh)
    Public Function SetElec(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim V(7) As Integer
        For i As Integer = 0 To 3
            Dim raw As Long = Math.Round(CDbl(mv.DNArr(i)) * 100)
            V(2 * i) = raw \ 65536
            V(2 * i + 1) = raw Mod 65536
        Next
        Return Wr(Addr, &H200, V)
    End Function
    Public Function ClearElec(ByVal Addr As Integer, ByVal idx As Integer) As Byte()
        Return Wr(Addr, &H800, New Integer() {idx})
    End Function

    Public Function DealData(ByVal Data() As Byte, ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        If Data Is Nothing OrElse Data.Length < 5 OrElse Not JudgeCheck(Data) Then Return Nothing
        Dim mv As New ModuleValue
        mv.Addr = Data(0)
        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
        Dim N As Integer = (Data.Length - 5) \ 2
        Dim R(Math.Max(N - 1, 0)) As Integer
        For i As Integer = 0 To N - 1
            R(i) = Data(3 + 2 * i) * 256 + Data(4 + 2 * i)
        Next
        If Data(1) = &H10 Then
            Select Case Data(2) * 256 + Data(3)
                Case &H10 : mv.DataType = CommandType.SetModelBasicPara
                Case &H200 : mv.DataType = CommandType.SetElec
                Case &H800 : mv.DataType = CommandType.ClearElec
                Case Else : Return Nothing
            End Select
            Return mv
        ElseIf Data(1) <> 3 Then
            Return Nothing
        End If
        mv.DataType = LastCmd
        Select Case LastCmd
            Case CommandType.SingleSearch
                mv.U0 = R(0)
                mv.I0 = R(1)
                mv.Ubb = R(2)
                mv.Ibb = R(3)
                mv.BBH = "V" & Format(R(4) / 100, "0.00")
                mv.Addr = R(5)
                mv.ModelName = "IXTETOR9133DP"
            Case CommandType.ReadBB
                mv.Ubb = R(0)
                mv.Ibb = R(1)
            Case CommandType.ReadModelBasicPara
                mv.Addr = R(0)
                mv.BtlIndex = R(1)
                mv.ParityIndex = R(2)
                mv.Ubb = R(3)
                mv.Ibb = R(4)
                mv.DataUpdateTime = R(5)
                mv.DemandMeterTimer = R(6)
            Case CommandType.ReadBasicPara
                Dim Names() As String = ParaNames.Split(",")
                For i As Integer = 0 To Math.Min(N, Names.Length) - 1
                    Dim raw As Double = IIf(R(i) > 32767, R(i) - 65536, R(i))
                    Dim u As String = "", v As Double = raw / 1000
                    If Names(i).Contains("不平衡度") Then
                        u = "%" : v = raw / 100
                    ElseIf Names(i).Contains("电压") Then
                        u = "V" : v = raw / 10 * Ubb
                    ElseIf Names(i).Contains("电流") Then
                        u = "A" : v = raw / 1000 * Ibb
                    ElseIf Names(i).Contains("有功功率") Then
                        u = "W" : v = raw * Ubb * Ibb
                    ElseIf Names(i).Contains("无功功率") Then
                        u = "var" : v = raw * Ubb * Ibb
                    ElseIf Names(i).Contains("视在功率") Then
                        u = "VA" : v = raw * Ubb * Ibb
                    ElseIf Names(i).Contains("频率") Then
                        u = "Hz" : v = raw / 100
                    End If
                    mv.ValueHsh.Add(Names(i), Format(v, "0.000") & "," & u & "," & mv.GatherTime)
                Next
            Case CommandType.ReadElec
                Dim Names() As String = {"正向有功总电能", "反向有功总电能", "正向无功总电能", "反向无功总电能"}
                For i As Integer = 0 To 3
                    Dim v As Double = (CDbl(R(2 * i)) * 65536 + R(2 * i + 1)) / 100
                    mv.DNArr.Add(v)
                    mv.ValueHsh.Add(Names(i), Format(v, "0.000") & "," & IIf(i < 2, "kWh", "kvarh") & "," & mv.GatherTime)
                Next
        End Select
        Return mv
    End Function
End Class
