''' <summary>
''' IXTETOR9133A 三相智能电力仪表驱动(Modbus RTU)。按 Frm9011D 对它的调用写成，与 IXTETOR9033D 同一形制：
''' 各命令返回带 CRC 的帧，DealData 把回复解成 ModuleValue。
''' 寄存器(03读/06、10写)：0000×7 搜索(U0,I0,Ubb,Ibb,版本×100,地址,波特率档×256+校验档)，
''' 0002×2 变比，0010×10 基本参数，0100×40 电参数，0200×8 电能(4个32位,0.01kWh)，0300×64 谐波，
''' 0380×6 相位角，0400×4 越限报警位，0404×3 继电器状态位，0500/0510×6 继电器1/2控制及延时，
''' 0600/0640 继电器报警上/下限，0700 AOO模式，0701/0702 遥调初始值/输出值，0703×2 对应参数实际值，
''' 0800 清电能(写通道号)，0801 清需量；01/02 读开关量输出/输入，05 设开关量输出。
''' 同长度的读回复按最后发出的读命令(LastCmd)区分。
''' </summary>
Public Class IXTETOR9133A

    Public Enum CommandType
        SingleSearch = 1
        ReadPara
        ReadElec
        ReadXB
        ReadXWJ
        ReadYxAlarm
        ReadJdqZt
        ReadYaoXinIn
        ReadYaoXinOut
        SetYaoXin
        ReadBB
        ReadModeBasicPara
        SetModeBasicPara
        ReadJDQ1
        ReadJDQ2
        SetJDQ1
        SetJDQ2
        ReadJDQWarnSx
        ReadJDQWarnXx
        SetJDQWarnSx
        SetJDQWarnXx
        ReadAOOMode
        SetAOOMode
        ReadYaoTiaoValue
        SetYaoTiaoInitValue
        SetYaoTiaoValue
        ReadAOCSV
        SetAOCSV
        ClearElec
        ClearDemand
    End Enum

    '继电器1、2的各参数状态(与 Frm9011D 的状态列表同序)。VB 名称不分大小写，UbRel1/UBRel1 是同一个名字，
    '所以 9(UB相电压继电器1)、32(UB相电压继电器2)两个位置没有名字。
    Public Enum JdqState
        UA谐Rel1 = 0
        UB谐Rel1
        UC谐Rel1
        IA谐Rel1
        IB谐Rel1
        IC谐Rel1
        REVRel1
        UbRel1
        UARel1
        UCRel1 = 10
        UABRel1
        UBCRel1
        UCARel1
        IA基Rel1
        IB基Rel1
        IC基Rel1
        I0基Rel1
        PRel1
        QRel1
        SRel1
        COSΦRel1
        FRel1
        UA谐Rel2
        UB谐Rel2
        UC谐Rel2
        IA谐Rel2
        IB谐Rel2
        IC谐Rel2
        REVRel2
        UbRel2
        UARel2
        UCRel2 = 33
        UABRel2
        UBCRel2
        UCARel2
        IA基Rel2
        IB基Rel2
        IC基Rel2
        I0基Rel2
        PRel2
        QRel2
        SRel2
        COSΦRel2
        FRel2
    End Enum

    Public Class ModuleValue
        Public DataType As CommandType
        Public Addr As Integer
        Public U0 As Integer = 220
        Public I0 As Integer = 5
        Public Ubb As Integer = 1
        Public Ibb As Integer = 1
        Public BBH As String   '版本号
        Public ValueHsh As New Dictionary(Of String, String)
        Public GatherTime As String
        Public DNArr As New ArrayList
        Public ArrSwitchState() As Byte
        Public BtlIndex As Integer
        Public ParityIndex As Integer
        Public DataUpdateTime As Double    '数据刷新时间ms
        Public DemandMeterTimer As Double  '需量计算周期
        Public SysConType As Integer       '接线方式 0三相四线 1三相三线
        Public Yxkz As Integer             '越限判断 0瞬时值 1平均值
        Public Dnmcsckzw0 As Integer       '电能脉冲0输出
        Public Dnmcsckzw1 As Integer       '电能脉冲1输出
        Public DpType As Boolean           '继电器常开/常闭
        Public Yxkzsn As Boolean           '遥信控制使能
        Public SwitchAutoReset As Boolean  '自动复位
        Public Kglsczcms As Boolean        '开关量输出正常模式
        Public IsAllowParaSwitch(25) As Boolean
        Public TriggerDelay As Double
        Public ResetDelay As Double
        Public MCTimer As Double
        Public SwitchParaWarnUpperLimit(24) As Double
        Public SwitchParaWarnLowerLimit(24) As Double
        Public AOOModeIndex As Integer
        Public YaoTiaoValue As Double
        Public YaoTiaoInitValue As Double
        Public AMax As Double
        Public AMin As Double
        Public ArrIsOutLimitCheck(51) As Boolean
        Public JdqSate(45) As Boolean
    End Class

    '最后发出的读命令
    Protected Shared LastCmd As CommandType

    '参与继电器控制的参数个数(9133A 23个)
    Protected Overridable ReadOnly Property ParaCount As Integer
        Get
            Return 23
        End Get
    End Property

    Public Shared ReadOnly ParaNames As String = "电压不平衡度,A相电压,B相电压,C相电压,AB相电压,BC相电压,CA相电压,A相电流,B相电流,C相电流,零序电流,有功功率,无功功率,视在功率,功率因数,频率,A相有功功率,B相有功功率,C相有功功率,A相无功功率,B相无功功率,C相无功功率,A相视在功率,B相视在功率,C相视在功率,A相功率因数,B相功率因数,C相功率因数,A相电压K值,B相电压K值,C相电压K值,A相电流K值,B相电流K值,C相电流K值,A相电压谐波分量,B相电压谐波分量,C相电压谐波分量,A相电流谐波分量,B相电流谐波分量,C相电流谐波分量"

#Region "命令"
    Private Function Rd(ByVal Addr As Integer, ByVal Fc As Byte, ByVal Start As Integer, ByVal Count As Integer, ByVal Cmd As CommandType) As Byte()
        LastCmd = Cmd
        Dim B() As Byte = {Addr, Fc, Start \ 256, Start Mod 256, Count \ 256, Count Mod 256}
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
        Return Rd(Addr, 3, &H0, 7, CommandType.SingleSearch)
    End Function
    Public Function ReadBB(ByVal Addr As Integer) As Byte()
        Return Rd(Addr, 3, &H2, 2, CommandType.ReadBB)
    End Function
    Public Function ReadModeBasicPara(ByVal Addr As Integer) As Byte()
        Return Rd(Addr, 3, &H10, 10, CommandType.ReadModeBasicPara)
    End Function
    Public Function SetModeBasicPara(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Return Wr(Addr, &H10, New Integer() {mv.Addr, mv.BtlIndex, mv.ParityIndex, mv.Ubb, mv.Ibb, mv.DataUpdateTime, mv.DemandMeterTimer, mv.SysConType, mv.Yxkz, mv.Dnmcsckzw0 * 256 + mv.Dnmcsckzw1})
    End Function
    Public Function ReadPara(ByVal Addr As Integer) As Byte()
        Return Rd(Addr, 3, &H100, 40, CommandType.ReadPara)
    End Function
    Public Function ReadElec(ByVal Addr As Integer) As Byte()
        Return Rd(Addr, 3, &H200, 8, CommandType.ReadElec)
    End Function
    Public Function ReadXB(ByVal Addr As Integer) As Byte()
        Return Rd(Addr, 3, &H300, 64, CommandType.ReadXB)
    End Function
    Public Function ReadXWJ(ByVal Addr As Integer) As Byte()
        Return Rd(Addr, 3, &H380, 6, CommandType.ReadXWJ)
    End Function
    Public Function ReadYxAlarm(ByVal Addr As Integer) As Byte()
        Return Rd(Addr, 3, &H400, 4, CommandType.ReadYxAlarm)
    End Function
    Public Function ReadJdqZt(ByVal Addr As Integer) As Byte()
        Return Rd(Addr, 3, &H404, 3, CommandType.ReadJdqZt)
    End Function
    '读开关量 index 0 输出(01) 1 输入(02)
    Public Function ReadYaoXin(ByVal Addr As Integer, ByVal index As Integer) As Byte()
        Return Rd(Addr, IIf(index = 0, 1, 2), 0, 2, IIf(index = 0, CommandType.ReadYaoXinOut, CommandType.ReadYaoXinIn))
    End Function
    Public Function SetYaoXin(ByVal Addr As Integer, ByVal index As Integer, ByVal IsOn As Boolean) As Byte()
        Dim B() As Byte = {Addr, 5, 0, index, IIf(IsOn, &HFF, 0), 0}
        Return AddCrc(B)
    End Function
    '继电器 index 0/1
    Public Function ReadJDQ(ByVal Addr As Integer, ByVal index As Integer) As Byte()
        Return Rd(Addr, 3, &H500 + &H10 * index, 6, IIf(index = 0, CommandType.ReadJDQ1, CommandType.ReadJDQ2))
    End Function
    Public Function SetJDQ(ByVal Addr As Integer, ByVal index As Integer, ByVal mv As ModuleValue) As Byte()
        Dim Bits As Integer = 0
        For i As Integer = 0 To ParaCount - 1
            If mv.IsAllowParaSwitch(i) Then Bits = Bits Or (1 << i)
        Next
        Dim Flag As Integer = IIf(mv.DpType, 1, 0) + IIf(mv.Yxkzsn, 2, 0) + IIf(mv.SwitchAutoReset, 4, 0) + IIf(mv.Kglsczcms, 8, 0)
        Return Wr(Addr, &H500 + &H10 * index, New Integer() {Flag, Bits And &HFFFF, Bits >> 16, mv.TriggerDelay, mv.ResetDelay, mv.MCTimer * 10})
    End Function
    Public Function ReadJDQWarn(ByVal Addr As Integer, ByVal IsUpper As Boolean) As Byte()
        Return Rd(Addr, 3, IIf(IsUpper, &H600, &H640), ParaCount - 1, IIf(IsUpper, CommandType.ReadJDQWarnSx, CommandType.ReadJDQWarnXx))
    End Function
    Public Function SetJDQWarn(ByVal Addr As Integer, ByVal IsUpper As Boolean, ByVal mv As ModuleValue) As Byte()
        Dim V(ParaCount - 2) As Integer
        For i As Integer = 0 To ParaCount - 2
            V(i) = Math.Round(IIf(IsUpper, mv.SwitchParaWarnUpperLimit(i), mv.SwitchParaWarnLowerLimit(i)) * 100)
        Next
        Return Wr(Addr, IIf(IsUpper, &H600, &H640), V)
    End Function
    Public Function ReadAOOMode(ByVal Addr As Integer) As Byte()
        Return Rd(Addr, 3, &H700, 1, CommandType.ReadAOOMode)
    End Function
    Public Function SetAOOMode(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Return Wr(Addr, &H700, New Integer() {mv.AOOModeIndex})
    End Function
    Public Function ReadYaoTiaoValue(ByVal Addr As Integer) As Byte()
        Return Rd(Addr, 3, &H701, 2, CommandType.ReadYaoTiaoValue)
    End Function
    Public Function SetYaoTiaoInitValue(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Return Wr(Addr, &H701, New Integer() {Math.Round(mv.YaoTiaoInitValue * 1000)})
    End Function
    Public Function SetYaoTiaoValue(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Return Wr(Addr, &H702, New Integer() {Math.Round(mv.YaoTiaoValue * 1000)})
    End Function
    Public Function ReadAOCSV(ByVal Addr As Integer) As Byte()
        Return Rd(Addr, 3, &H703, 2, CommandType.ReadAOCSV)
    End Function
    Public Function SetAOCSV(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Return Wr(Addr, &H703, New Integer() {Math.Round(mv.AMax * 100), Math.Round(mv.AMin * 100)})
    End Function
    Public Function ClearElec(ByVal Addr As Integer, ByVal idx As Integer) As Byte()
        Return Wr(Addr, &H800, New Integer() {idx})
    End Function
    Public Function ClearDemand(ByVal Addr As Integer) As Byte()
        Return Wr(Addr, &H801, New Integer() {1})
    End Function
#End Region

    '参数单位: 按名称
    Private Shared Function Unit(ByVal Name As String) As String
        If Name.Contains("不平衡度") Or Name.Contains("K值") Or Name.Contains("谐波分量") Then Return "%"
        If Name.Contains("电压") Then Return "V"
        If Name.Contains("电流") Then Return "A"
        If Name.Contains("有功功率") Then Return "W"
        If Name.Contains("无功功率") Then Return "var"
        If Name.Contains("视在功率") Then Return "VA"
        If Name.Contains("频率") Then Return "Hz"
        Return ""
    End Function

    Public Function DealData(ByVal Data() As Byte, ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        If Data Is Nothing OrElse Data.Length < 5 OrElse Not JudgeCheck(Data) Then Return Nothing
        Dim mv As New ModuleValue
        mv.Addr = Data(0)
        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
        Dim N As Integer = (Data.Length - 5) \ 2
        Dim R(Math.Max(N - 1, 0)) As Integer '寄存器值
        For i As Integer = 0 To N - 1
            R(i) = Data(3 + 2 * i) * 256 + Data(4 + 2 * i)
        Next
        Select Case Data(1)
            Case 1, 2
                mv.DataType = IIf(Data(1) = 1, CommandType.ReadYaoXinOut, CommandType.ReadYaoXinIn)
                ReDim mv.ArrSwitchState(1)
                mv.ArrSwitchState(0) = Data(3) And 1
                mv.ArrSwitchState(1) = (Data(3) >> 1) And 1
            Case 5
                mv.DataType = CommandType.SetYaoXin
            Case &H10
                Select Case Data(2) * 256 + Data(3)
                    Case &H10 : mv.DataType = CommandType.SetModeBasicPara
                    Case &H500 : mv.DataType = CommandType.SetJDQ1
                    Case &H510 : mv.DataType = CommandType.SetJDQ2
                    Case &H600 : mv.DataType = CommandType.SetJDQWarnSx
                    Case &H640 : mv.DataType = CommandType.SetJDQWarnXx
                    Case &H700 : mv.DataType = CommandType.SetAOOMode
                    Case &H701 : mv.DataType = CommandType.SetYaoTiaoInitValue
                    Case &H702 : mv.DataType = CommandType.SetYaoTiaoValue
                    Case &H703 : mv.DataType = CommandType.SetAOCSV
                    Case &H800 : mv.DataType = CommandType.ClearElec
                    Case &H801 : mv.DataType = CommandType.ClearDemand
                    Case Else : Return Nothing
                End Select
            Case 3
                mv.DataType = LastCmd
                Select Case LastCmd
                    Case CommandType.SingleSearch
                        mv.U0 = R(0)
                        mv.I0 = R(1)
                        mv.Ubb = R(2)
                        mv.Ibb = R(3)
                        mv.BBH = "V" & Format(R(4) / 100, "0.00")
                        mv.Addr = R(5)
                        mv.BtlIndex = R(6) \ 256
                        mv.ParityIndex = R(6) Mod 256
                    Case CommandType.ReadBB
                        mv.Ubb = R(0)
                        mv.Ibb = R(1)
                    Case CommandType.ReadModeBasicPara
                        mv.Addr = R(0)
                        mv.BtlIndex = R(1)
                        mv.ParityIndex = R(2)
                        mv.Ubb = R(3)
                        mv.Ibb = R(4)
                        mv.DataUpdateTime = R(5)
                        mv.DemandMeterTimer = R(6)
                        mv.SysConType = R(7)
                        mv.Yxkz = R(8)
                        mv.Dnmcsckzw0 = R(9) \ 256
                        mv.Dnmcsckzw1 = R(9) Mod 256
                    Case CommandType.ReadPara
                        '电压0.1V、电流0.001A、功率1W、因数0.001、频率0.01Hz、百分比0.01%，乘变比
                        Dim Names() As String = ParaNames.Split(",")
                        For i As Integer = 0 To Math.Min(N, Names.Length) - 1
                            Dim u As String = Unit(Names(i))
                            Dim raw As Double = IIf(R(i) > 32767, R(i) - 65536, R(i))
                            Dim v As Double
                            Select Case u
                                Case "V" : v = raw / 10 * Ubb
                                Case "A" : v = raw / 1000 * Ibb
                                Case "W", "var", "VA" : v = raw * Ubb * Ibb
                                Case "Hz", "%" : v = raw / 100
                                Case Else : v = raw / 1000
                            End Select
                            mv.ValueHsh.Add(Names(i), Format(v, "0.000") & "," & u & "," & mv.GatherTime)
                        Next
                    Case CommandType.ReadElec
                        Dim Names() As String = {"正向有功总电能", "反向有功总电能", "正向无功总电能", "反向无功总电能"}
                        For i As Integer = 0 To 3
                            Dim v As Double = (CDbl(R(2 * i)) * 65536 + R(2 * i + 1)) / 100 * Ubb * Ibb
                            mv.DNArr.Add(v)
                            mv.ValueHsh.Add(Names(i), Format(v, "0.000") & "," & IIf(i < 2, "kWh", "kvarh") & "," & mv.GatherTime)
                        Next
                    Case CommandType.ReadXB
                        For i As Integer = 0 To Math.Min(N, 64) - 1
                            If i < 32 Then
                                mv.ValueHsh.Add(i & "次分量", Format(R(i) / 100, "0.00") & ",%," & mv.GatherTime)
                            Else
                                mv.ValueHsh.Add((i - 32) & "次相位", Format(R(i) / 10, "0.0") & ",°," & mv.GatherTime)
                            End If
                        Next
                    Case CommandType.ReadXWJ
                        Dim Names() As String = {"фUab", "фUbc", "фUca", "фUIa", "фUIb", "фUIc"}
                        For i As Integer = 0 To Math.Min(N, 6) - 1
                            mv.ValueHsh.Add(Names(i), Format(R(i) / 10, "0.0") & ",°," & mv.GatherTime)
                        Next
                    Case CommandType.ReadYxAlarm
                        For i As Integer = 0 To Math.Min(2 * ParaCount, 16 * N) - 1
                            mv.ArrIsOutLimitCheck(i) = (R(i \ 16) >> (i Mod 16)) And 1
                        Next
                    Case CommandType.ReadJdqZt
                        For i As Integer = 0 To Math.Min(46, 16 * N) - 1
                            mv.JdqSate(i) = (R(i \ 16) >> (i Mod 16)) And 1
                        Next
                    Case CommandType.ReadJDQ1, CommandType.ReadJDQ2
                        mv.DpType = R(0) And 1
                        mv.Yxkzsn = (R(0) >> 1) And 1
                        mv.SwitchAutoReset = (R(0) >> 2) And 1
                        mv.Kglsczcms = (R(0) >> 3) And 1
                        Dim Bits As Integer = R(1) + (R(2) << 16)
                        For i As Integer = 0 To ParaCount - 1
                            mv.IsAllowParaSwitch(i) = (Bits >> i) And 1
                        Next
                        mv.TriggerDelay = R(3)
                        mv.ResetDelay = R(4)
                        mv.MCTimer = R(5) / 10
                    Case CommandType.ReadJDQWarnSx, CommandType.ReadJDQWarnXx
                        For i As Integer = 0 To Math.Min(N, ParaCount - 1) - 1
                            If LastCmd = CommandType.ReadJDQWarnSx Then
                                mv.SwitchParaWarnUpperLimit(i) = R(i) / 100
                            Else
                                mv.SwitchParaWarnLowerLimit(i) = R(i) / 100
                            End If
                        Next
                    Case CommandType.ReadAOOMode
                        mv.AOOModeIndex = R(0)
                    Case CommandType.ReadYaoTiaoValue
                        mv.YaoTiaoInitValue = R(0) / 1000
                        mv.YaoTiaoValue = R(1) / 1000
                    Case CommandType.ReadAOCSV
                        mv.AMax = R(0) / 100
                        mv.AMin = R(1) / 100
                End Select
            Case Else
                Return Nothing
        End Select
        Return mv
    End Function
End Class
