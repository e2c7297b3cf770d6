''' <summary>
''' Builds request frames for a device addressed by a one-byte station number, and decodes its
''' replies into ModuleValue objects. Each builder lays out a Modbus RTU request: address, function
''' code (3 for reads, 5 for a single switch, &amp;H10 for multi-register writes, or 1/2 in
''' ReadYaoXin), start register and register count. Write builders then add payload bytes, and every
''' builder hands the array to AddCrc. DealData is the reverse path: once JudgeCheck accepts a
''' reply, it dispatches on the function code and, for function 3, on the payload length, because a
''' read reply carries no register address. Replies of equal length are told apart only through the
''' shared CommandName string, which must hold the matching text before parsing and which DealData
''' clears. Encoders and DealData scale with the same U0, I0, Ubb and Ibb, so both sides need equal
''' values for a round trip to hold.
''' </summary>
Public Class IXTETOR9011D


#Region "基本参数"


    ''' <summary>
    ''' Command tags stored in ModuleValue.DataType, which DealData sets to say which request a
    ''' reply answers.
    ''' </summary>
    Public Enum CommandType As Integer

        SingleSearch = 1  '单个查找
        ReadBasicPara
        ReadElec
        ReadYueXian
        ReadYaoXinIN  '读取遥信状态_输入
        ''' <summary>
        ''' SingleSearch is 1 and the next members count up to ReadYaoXinIN = 5; ReadYaoXinout is
        ''' pinned at 26 and SetSwitchState restarts at 6, so the members below run from 6 to 25
        ''' (ClearWarn) and none repeats 26.
        ''' </summary>
        ReadYaoXinout = 26  '读取遥信状态_输出
        SetSwitchState = 6    '遥控设置控制开关状态
        ReadAOOMode          '读取输出AOO模式
        YaoTiaoInitValue     '设置输出初始值
        YaoTiaoValue         '设置输出遥调值
        HdYaoTiaoInitValue   '回读遥调初始值
        HdYaoTiaoValue       '回读遥调值
        ReadModeBasicPara    '读取通信参数
        SetModeBasicPara     '设置通信参数
        ClearElec            '2.清零电能量
        ReadSwitchState0     '读取开关量输出0
        SetSwitchState0
        ReadSwitchState1     '读取开关量输出1
        SetSwitchState1
        ReadSwitchLimit     '读取开关量监控的限值参数
        SetSwitchUpperLimit
        SetSwitchLowerLimit
        SetAOOMode           '设置输出AOO模式
        ReadAOOSetValue      '读取输出AOO设定值
        SetAOOValue
        ClearWarn            '清楚越限的信息

    End Enum

    ''' <summary>
    ''' Carries the inputs for the write builders and the fields DealData fills from a reply;
    ''' DealData sets only the fields of the decoded command, and the rest keep their defaults.
    ''' </summary>
    Public Class ModuleValue           '数据结构
        ''' <summary>
        ''' Defaults to 0, which no CommandType member has, so a reply whose function code DealData
        ''' does not handle comes back with DataType 0.
        ''' </summary>
        Public DataType As CommandType  '数据类型
        Public Addr As Integer     '地址码
        ''' <summary>
        ''' U0, I0, Ubb and Ibb are the scale bases; the limit encoders divide by them, so none may
        ''' be zero, and DealData case 12 overwrites Addr, U0, I0, Ubb and Ibb from a search reply.
        ''' </summary>
        Public U0 As Integer = 250
        Public I0 As Integer = 5
        Public Ubb As Integer = 1, Ibb As Integer = 1
        '通信参数
        Public BtlIndex As Integer
        ''' <summary>
        ''' ParityIndex 0..3 is the top two bits of the port-settings byte, and BtlIndex 0..4 is its
        ''' low nibble minus 3, as written by SetModeBasicPara and read in DealData case 8.
        ''' </summary>
        Public ParityIndex As Integer
        ''' <summary>
        ''' Two entries produced by DealReadSwitch for function 1 and 2 replies.
        ''' </summary>
        Public ArrSwitchState As Byte()
        ''' <summary>
        ''' Output values mapped linearly so that 4 encodes as 0 and 20 as 10000.
        ''' </summary>
        Public YaoTiaoInitValue As Double
        Public YaoTiaoValue As Double
        ''' <summary>
        ''' DataUpdateTime travels as one byte holding a tenth of the value; AutoUploadTimer travels
        ''' as a plain 16-bit register.
        ''' </summary>
        Public DataUpdateTime As Double
        Public AutoUploadTimer As Double
        ''' <summary>
        ''' These three flags form the top three bits of the first byte written by
        ''' SetSwitchState0/1; Yxkzsn is stored inverted, so True is sent as bit 0.
        ''' </summary>
        Public DpType As Boolean = False      '定时上传类型
        Public Yxkzsn As Boolean = True    '外部遥控是否上锁
        Public Kglscfxms As Boolean = True    '开关量上传方式
        ''' <summary>
        ''' Seven enable flags, one for each of the low seven bits of the second switch-config byte.
        ''' </summary>
        Public IsAllowParaSwitch(6) As Boolean
        ''' <summary>
        ''' CfTimer and FwTimer go out as whole-number bytes; McTimer is scaled by 0.01, so 1500 is
        ''' sent as 15.
        ''' </summary>
        Public CfTimer As Double
        Public FwTimer As Double
        Public McTimer As Double
        '新版本开关量工程值
        Public SwitchParaWarnUpperLimit(6) As Double
        ''' <summary>
        ''' Both limit arrays use the ReadBasicPara scales by index: voltage, current, two
        ''' BM-decoded and one unsigned quantity over U0*Ubb*I0*Ibb, a BM value over 10000, and a
        ''' value over 100.
        ''' </summary>
        Public SwitchParaWarnLowerLimit(6) As Double
        ''' <summary>
        ''' Sent as one byte in the low half of register &amp;H18, so it must be 0..255.
        ''' </summary>
        Public AOOModeIndex As Integer        '输出AOO模式
        ''' <summary>
        ''' AMax and AMin are sent as ten-thousandths of DcsMaxV.
        ''' </summary>
        Public AMax As Double
        Public AMin As Double
        ''' <summary>
        ''' Keyed readings from ReadElec and ReadBasicPara replies; each value is a
        ''' "number,unit,time" string whose time is GatherTime.
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String)
        Public GatherTime As String  '采集时间
        ''' <summary>
        ''' Bit flags from a ReadYueXian reply: ArrIsOutLimitCheck holds 14 entries taken from two
        ''' 7-bit fields, and ArrWarnRecord holds 16 entries taken from two 8-bit fields.
        ''' </summary>
        Public ArrIsOutLimitCheck(13) As Boolean    '是否禁止越限检测
        Public ArrWarnRecord(15) As Boolean    '越限告警记录
        ''' <summary>
        ''' Energy totals as Double, in the same order as their ValueHsh entries.
        ''' </summary>
        Public DNArr As New ArrayList       '电能量数组
    End Class

#End Region

#Region "单个搜索"
    '----------单个搜索------------
    Public Function SingleSearch(ByVal Addr As Integer) As Byte()
        ' Reads 7 registers starting at 0; the 14-byte reply payload is decoded by DealData case
        ' 12.
        Dim Data(5) As Byte
        Data(0) = Addr
        Data(1) = &H3
        Data(2) = &H0
        Data(3) = &H0
        Data(4) = &H0
        Data(5) = &H7
        ' Every builder finishes by passing the bare frame to AddCrc and returning its result.
        Return AddCrc(Data)
    End Function

#End Region


#Region "基本参数"

    '------------读基本参数-----------
    Public Function ReadBasicPara(ByVal Addr As Integer) As Byte()
        ' Reads 10 registers from &H48; the 20-byte reply payload lands in DealData case 18.
        Dim Data(5) As Byte
        Data(0) = Addr
        Data(1) = &H3
        Data(2) = 0
        Data(3) = &H48
        Data(4) = 0
        Data(5) = &HA
        Return AddCrc(Data)
    End Function

    '-----------------读电能量----------------
    Public Function ReadElec(ByVal Addr As Integer) As Byte()
        ' Reads 8 registers from &H0C, which hold four 32-bit energy totals decoded in case 14;
        ' ClearElec zeroes the same block.
        Dim Data(5) As Byte
        Data(0) = Addr
        Data(1) = &H3
        Data(2) = &H0
        Data(3) = &HC
        Data(4) = &H0
        Data(5) = &H8
        Return AddCrc(Data)
    End Function

    '-----------------读越限----------------
    Public Function ReadYueXian(ByVal Addr As Integer) As Byte()
        ' Reads 4 registers from &H54, which DealData case 6 decodes into the limit flag arrays.
        Dim Data(5) As Byte
        Data(0) = Addr
        Data(1) = &H3
        Data(2) = &H0
        Data(3) = &H54
        Data(4) = &H0
        Data(5) = &H4
        Return AddCrc(Data)
    End Function

    '-----------------读取遥信状态----------------
    Public Function ReadYaoXin(ByVal Addr As Byte, ByVal index As Integer) As Byte()
        ' Addr is a Byte here, so callers must pass 0..255.
        Dim Data(5) As Byte
        Data(0) = Addr
        ' The function code is index + 1, so index 0 sends function 1 and index 1 sends function
        ' 2; DealData tags those replies ReadYaoXinout and ReadYaoXinIN.
        Data(1) = index + 1
        Data(2) = &H0
        Data(3) = &H0
        Data(4) = &H0
        ' Requests two points starting at 0, matching the two entries DealReadSwitch returns.
        Data(5) = &H2
        Return AddCrc(Data)
    End Function


    Public Function SetSwitchState(ByVal Addr As Integer, ByVal index As Integer, ByVal IsOn As Boolean) As Byte()
        Dim Data(5) As Byte
        Data(0) = Addr
        Data(1) = &H5
        ' The point number is split high byte first, so 300 gives 1 and 44.
        Data(2) = index \ &H100
        Data(3) = index Mod &H100
        ' Sends &HFF00 to switch on and &H0000 to switch off; DealData only tags the echo and
        ' reads no payload.
        If IsOn Then
            Data(4) = &HFF
        Else
            Data(4) = &H0
        End If

        Data(5) = &H0
        Return AddCrc(Data)
    End Function


    Public Function ReadAOOMode(ByVal Addr As Integer) As Byte()
        Dim Data(5) As Byte
        Data(0) = Addr
        Data(1) = &H3
        Data(2) = &H0
        ' Reads one register at &H18. The reply has a 2-byte payload, the same size as the two
        ' read-backs below, so DealData tags it only when CommandName holds the matching text.
        Data(3) = &H18
        Data(4) = &H0
        Data(5) = &H1
        Return AddCrc(Data)
    End Function


    Public Function YaoTiaoInitValue(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim Data(8) As Byte
        Data(0) = Addr
        ' Writes one register (&H1C) with a byte count of 2.
        Data(1) = &H10
        Data(2) = &H0
        Data(3) = &H1C
        Data(4) = &H0
        Data(5) = &H1
        Data(6) = &H2
        Dim VallL As Double
        ' Maps 4..20 onto 0..10000: 12 gives (12-4)/16*10000 = 5000, sent as 19 and 136
        ' (19*256+136). Inputs below 4 go negative and inputs above about 108.8 exceed two bytes,
        ' so neither fits the Byte slots.
        VallL = CLng((mv.YaoTiaoInitValue - 4) / 16 * 10000)
        Data(7) = Int(VallL / 256)
        Data(8) = VallL Mod 256
        Return AddCrc(Data)
    End Function

    ''' <summary>
    ''' Same encoding as YaoTiaoInitValue, but writes mv.YaoTiaoValue to register &amp;H19.
    ''' </summary>
    Public Function YaoTiaoValue(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim Data(8) As Byte
        Data(0) = Addr
        Data(1) = &H10
        Data(2) = &H0
        Data(3) = &H19
        Data(4) = &H0
        Data(5) = &H1
        Data(6) = &H2
        Dim VallL As Double
        VallL = CLng((mv.YaoTiaoValue - 4) / 16 * 10000)
        Data(7) = Int(VallL / 256)
        Data(8) = VallL Mod 256
        Return AddCrc(Data)
    End Function


    ''' <summary>
    ''' Reads register &amp;H1C back; DealData decodes the 2-byte reply only if CommandName holds
    ''' the matching read-back text.
    ''' </summary>
    Public Function HdYaoTiaoInitValue(ByVal Addr As Integer) As Byte()
        Dim Data(5) As Byte
        Data(0) = Addr
        Data(1) = &H3
        Data(2) = &H0
        Data(3) = &H1C
        Data(4) = &H0
        Data(5) = &H1

        Return AddCrc(Data)
    End Function

    ''' <summary>
    ''' Reads register &amp;H19 back, under the same CommandName condition as HdYaoTiaoInitValue.
    ''' </summary>
    Public Function HdYaoTiaoValue(ByVal Addr As Integer) As Byte()
        Dim Data(5) As Byte
        Data(0) = Addr
        Data(1) = &H3
        Data(2) = &H0
        Data(3) = &H19
        Data(4) = &H0
        Data(5) = &H1
        Return AddCrc(Data)
    End Function


    '---------------读取基本参数-------------
    Public Function ReadModeBasicPara(ByVal Addr As Integer) As Byte()
        ' Reads 5 registers from &H04, the block SetModeBasicPara writes; DealData case 8 decodes
        ' them.
        Dim Data(5) As Byte
        Data(0) = Addr
        Data(1) = &H3
        Data(2) = &H0
        Data(3) = &H4
        Data(4) = &H0
        Data(5) = &H5
        Return AddCrc(Data)
    End Function


    Public Function SetModeBasicPara(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()

        ' Seven header bytes (address, function, start &H0004, count 5, byte count 10) followed by
        ' 10 payload bytes.
        Dim Data(16) As Byte
        Data(0) = Addr
        Data(1) = &H10
        Data(2) = &H0
        Data(3) = &H4
        Data(4) = &H0
        Data(5) = 5
        Data(6) = 10
        ' The high byte of the first register carries the new station address from mv.Addr, so it
        ' must be 0..255.
        Data(7) = Val(mv.Addr)
        Dim ValHg As String = "", VallL As Long
        ' Builds the port byte as two hex digits: the parity bits padded with "00" go through
        ' BCDToHex to form the high digit, and BtlIndex + 3 forms the low digit. For example,
        ' BtlIndex 3 gives low digit 6, which case 8 reads back as "0110" and maps to 3; case 8
        ' recognises only 0..4.
        ValHg = Right(Bin(mv.ParityIndex, ""), 2) + "00"
        ValHg = BCDToHex(ValHg)
        ValHg = ValHg + Trim(Str(mv.BtlIndex + 3))
        ' The trailing & makes Val parse the hex text as a Long before it is stored in the byte.
        Data(8) = Val("&H" + ValHg + "&")
        ' Ubb and Ibb are each sent as an unsigned 16-bit register, high byte first.
        VallL = Val(mv.Ubb)
        Data(9) = Int(VallL / 256)
        Data(10) = VallL Mod 256

        VallL = Val(mv.Ibb)
        Data(11) = Int(VallL / 256)
        Data(12) = VallL Mod 256

        ' Sent as a tenth in the high byte of its register, with 0 in the low byte: 500 becomes
        ' 50, and case 8 multiplies it back by 10. Values above 2550 do not fit the byte.
        VallL = 0.1 * Val(mv.DataUpdateTime)
        Data(13) = VallL
        Data(14) = &H0
        ' Occupies a whole 16-bit register, high byte first.
        VallL = Val(mv.AutoUploadTimer)
        Data(15) = Int(VallL / 256)
        Data(16) = VallL Mod 256
        Return AddCrc(Data)
    End Function


    '---------------清零电能量-------------
    Public Function ClearElec(ByVal Addr As Integer, ByVal index As Integer) As Byte()
        ' The default size holds 7 header bytes plus 4 zero bytes, enough to clear two registers.
        Dim Data(10) As Byte
        Data(0) = Addr
        Data(1) = &H10

        ' Index 4 clears all four 32-bit totals: 8 registers from &H0C with 16 zero bytes. ReDim
        ' Preserve keeps the address and function code already set.
        If index = 4 Then
            ReDim Preserve Data(22)
            Data(2) = &H0
            Data(3) = &HC
            Data(4) = &H0
            Data(5) = &H8
            Data(6) = &H10
            For i = 0 To 15
                Data(7 + i) = &H0
            Next
        Else
            Data(2) = &H0
            ' Any other index (0..3) selects one total, starting at register 12 + 2*index; index
            ' 2, for example, clears registers &H10 and &H11.
            Data(3) = CByte(12 + index * 2)
            Data(4) = &H0
            Data(5) = &H2
            Data(6) = &H4
            For i = 0 To 3
                Data(7 + i) = &H0
            Next
        End If

        Return AddCrc(Data)
    End Function

    Public Function ReadSwitchState0(ByVal Addr As Integer) As Byte()
        ' Reads 3 registers from &H20; the 6-byte reply shares DealData case 4 with
        ' ReadSwitchState1, so CommandName picks the tag.
        Dim Data(5) As Byte
        Data(0) = Addr
        Data(1) = &H3
        Data(2) = &H0
        Data(3) = &H20
        Data(4) = &H0
        Data(5) = &H3
        Return AddCrc(Data)
    End Function

    '-----设置开关量输出0-----
    Public Function SetSwitchState0(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        ' Writes back the three registers ReadSwitchState0 reads, in the layout case 4 decodes.
        Dim Data(12) As Byte
        Data(0) = Addr
        Data(1) = &H10
        Data(2) = &H0
        Data(3) = &H20
        Data(4) = &H0
        Data(5) = &H3
        Data(6) = &H6
        Dim ValHg As String = ""
        ' Builds a 4-character bit string from DpType, Kglscfxms, inverted Yxkzsn, then a 0.
        If mv.DpType Then
            ValHg = ValHg + "1"
        Else
            ValHg = ValHg + "0"
        End If
        If mv.Kglscfxms Then
            ValHg = ValHg + "1"
        Else
            ValHg = ValHg + "0"
        End If
        If mv.Yxkzsn Then
            ValHg = ValHg + "0"
        Else
            ValHg = ValHg + "1"
        End If
        ValHg = ValHg + "0"
        ' BCDToHex turns the bit string into the high hex digit, and "0" fills the low digit.
        ValHg = "&H" + BCDToHex(ValHg) + "0&"
        Data(7) = Val(ValHg)

        ' A leading 0 plus one character per IsAllowParaSwitch entry gives 8 characters, converted
        ' as two 4-character groups. Flag 0 lands on the second-highest bit, the order case 4
        ' reads them back in.
        ValHg = "0"
        For i = 0 To 6
            Dim VallL As Integer = 0
            If mv.IsAllowParaSwitch(i) Then
                VallL = 1
            End If
            ValHg = ValHg + Trim(Str(VallL))
        Next
        ValHg = "&H" + BCDToHex(Left(ValHg, 4)) + BCDToHex(Right(ValHg, 4)) + "&"
        Data(8) = Val(ValHg)
        ' Format(..., 0) rounds to a whole-number string that is then stored in the byte, so
        ' CfTimer and FwTimer must be 0..255.
        Data(9) = Format(Val(mv.CfTimer), 0)
        Data(10) = Format(Val(mv.FwTimer), 0)
        ' McTimer * 0.001 * 10, so 1500 is sent as 15, and case 4 restores 0.1*15*1000 = 1500.
        Data(11) = Format(10 * Val(mv.McTimer * 0.001), 0)
        Data(12) = &H0
        Return AddCrc(Data)
    End Function

    Public Function ReadSwitchState1(ByVal Addr As Integer) As Byte()
        Dim Data(5) As Byte
        Data(0) = Addr
        Data(1) = &H3
        Data(2) = &H0
        ' Reads 3 registers from &H23, in the same layout as switch output 0.
        Data(3) = &H23
        Data(4) = &H0
        Data(5) = &H3
        Return AddCrc(Data)
    End Function

    '----------------设置开关量1------------
    Public Function SetSwitchState1(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim Data(12) As Byte
        Data(0) = Addr
        Data(1) = &H10
        Data(2) = &H0
        ' Identical to SetSwitchState0 except that it writes from start register &H23.
        Data(3) = &H23
        Data(4) = &H0
        Data(5) = &H3
        Data(6) = &H6
        Dim ValHg As String = ""
        If mv.DpType Then
            ValHg = ValHg + "1"
        Else
            ValHg = ValHg + "0"
        End If
        If mv.Kglscfxms Then
            ValHg = ValHg + "1"
        Else
            ValHg = ValHg + "0"
        End If
        If mv.Yxkzsn Then
            ValHg = ValHg + "0"
        Else
            ValHg = ValHg + "1"
        End If
        ValHg = ValHg + "0"
        ValHg = "&H" + BCDToHex(ValHg) + "0&"
        Data(7) = Val(ValHg)
        ValHg = "0"
        For i = 0 To 6
            Dim VallL As Integer = 0
            If mv.IsAllowParaSwitch(i) Then
                VallL = 1
            End If
            ValHg = ValHg + Trim(Str(VallL))
        Next
        ValHg = "&H" + BCDToHex(Left(ValHg, 4)) + BCDToHex(Right(ValHg, 4)) + "&"
        Data(8) = Val(ValHg)
        Data(9) = Format(Val(mv.CfTimer), 0)
        Data(10) = Format(Val(mv.FwTimer), 0)
        Data(11) = Format(10 * Val(mv.McTimer * 0.001), 0)
        Data(12) = &H0
        Return AddCrc(Data)
    End Function

    Public Function ReadSwitchLimit(ByVal Addr As Integer) As Byte()
        Dim Data(5) As Byte
        Data(0) = Addr
        Data(1) = &H3
        Data(2) = &H0
        ' Reads 16 registers from &H28: the 8 upper-limit registers SetSwitchUpperLimit writes,
        ' then the 8 lower-limit registers SetSwitchLowerLimit writes. Case 30 decodes both
        ' halves.
        Data(3) = &H28
        Data(4) = &H0
        Data(5) = &H10
        Return AddCrc(Data)
    End Function

    Public Function SetSwitchUpperLimit(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim Data(22) As Byte
        Data(0) = Addr
        Data(1) = &H10
        Data(2) = &H0
        Data(3) = &H28
        Data(4) = &H0
        ' Writes 8 registers (16 bytes) from &H28; seven carry limits, and the eighth is zero.
        Data(5) = &H8
        Data(6) = &H10

        Dim VallL As Long, VallH As Double, sndu As Double = 1
        VallL = 1
        ' U0*Ubb*I0*Ibb is the full-scale base for entries 2 to 4; sndu is 1, so multiplying by it
        ' leaves values unchanged.
        VallH = mv.U0 * mv.Ubb * mv.I0 * mv.Ibb
        ' Limits become ten-thousandths of their base. With U0 250 and Ubb 1, a limit of 275 gives
        ' 11000, sent as 42 and 248, and case 30 turns it back into 275. Assigning to the Long
        ' rounds the quotient.
        VallL = Val(mv.SwitchParaWarnUpperLimit(0)) / mv.U0 / mv.Ubb * 10000
        Data(7) = Int(VallL / 256)
        Data(8) = VallL Mod 256
        VallL = Val(mv.SwitchParaWarnUpperLimit(1)) / mv.I0 / mv.Ibb * 10000
        Data(9) = Int(VallL / 256)
        Data(10) = VallL Mod 256
        VallL = sndu * Val(mv.SwitchParaWarnUpperLimit(2)) / VallH * 10000
        Data(11) = Int(VallL / 256)
        Data(12) = VallL Mod 256
        VallL = sndu * Val(mv.SwitchParaWarnUpperLimit(3)) / VallH * 10000
        Data(13) = Int(VallL / 256)
        Data(14) = VallL Mod 256
        VallL = sndu * Val(mv.SwitchParaWarnUpperLimit(4)) / VallH * 10000
        Data(15) = Int(VallL / 256)
        Data(16) = VallL Mod 256
        ' Entry 5 has no base and is sent multiplied by 10000; entry 6 is sent multiplied by 100.
        ' Case 30 divides them back the same way.
        VallL = sndu * Val(mv.SwitchParaWarnUpperLimit(5)) * 10000
        Data(17) = Int(VallL / 256)
        Data(18) = VallL Mod 256
        VallL = sndu * Val(mv.SwitchParaWarnUpperLimit(6)) * 100
        Data(19) = Int(VallL / 256)
        Data(20) = VallL Mod 256
        ' The eighth register is written as zero, and case 30 skips its bytes.
        Data(21) = &H0
        Data(22) = &H0
        Return AddCrc(Data)
    End Function

    Public Function SetSwitchLowerLimit(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim Data(22) As Byte
        Data(0) = Addr
        Data(1) = &H10
        Data(2) = &H0
        ' Same encoding as SetSwitchUpperLimit, applied to SwitchParaWarnLowerLimit at &H30, the
        ' second half of the ReadSwitchLimit block.
        Data(3) = &H30
        Data(4) = &H0
        Data(5) = &H8
        Data(6) = &H10

        Dim VallL As Long, VallH As Double, sndu As Double = 1
        VallL = 1
        VallH = mv.U0 * mv.Ubb * mv.I0 * mv.Ibb
        VallL = Val(mv.SwitchParaWarnLowerLimit(0)) / mv.U0 / mv.Ubb * 10000
        Data(7) = Int(VallL / 256)
        Data(8) = VallL Mod 256
        VallL = Val(mv.SwitchParaWarnLowerLimit(1)) / mv.I0 / mv.Ibb * 10000
        Data(9) = Int(VallL / 256)
        Data(10) = VallL Mod 256
        VallL = sndu * Val(mv.SwitchParaWarnLowerLimit(2)) / VallH * 10000
        Data(11) = Int(VallL / 256)
        Data(12) = VallL Mod 256
        VallL = sndu * Val(mv.SwitchParaWarnLowerLimit(3)) / VallH * 10000
        Data(13) = Int(VallL / 256)
        Data(14) = VallL Mod 256
        VallL = sndu * Val(mv.SwitchParaWarnLowerLimit(4)) / VallH * 10000
        Data(15) = Int(VallL / 256)
        Data(16) = VallL Mod 256
        VallL = sndu * Val(mv.SwitchParaWarnLowerLimit(5)) * 10000
        Data(17) = Int(VallL / 256)
        Data(18) = VallL Mod 256
        VallL = sndu * Val(mv.SwitchParaWarnLowerLimit(6)) * 100
        Data(19) = Int(VallL / 256)
        Data(20) = VallL Mod 256
        Data(21) = &H0
        Data(22) = &H0
        Return AddCrc(Data)
    End Function

    Public Function SetAOOMode(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim Data(8) As Byte
        Data(0) = Addr
        Data(1) = &H10
        Data(2) = &H0
        Data(3) = &H18
        Data(4) = &H0
        Data(5) = &H1
        Data(6) = &H2
        Data(7) = &H0
        ' The mode goes in the low byte of register &H18, with the high byte 0.
        Data(8) = mv.AOOModeIndex
        Return AddCrc(Data)
    End Function

    Public Function ReadAOOSetValue(ByVal Addr As Integer) As Byte()
        Dim Data(5) As Byte
        Data(0) = Addr
        Data(1) = &H3
        Data(2) = &H0
        ' Reads 2 registers from &H1A; their 4-byte payload is the only reply size that reaches
        ' case 2.
        Data(3) = &H1A
        Data(4) = &H0
        Data(5) = &H2
        Return AddCrc(Data)
    End Function

    Public Function SetAOOValue(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim Data(10) As Byte
        Data(0) = Addr
        Data(1) = &H10
        Data(2) = &H0
        Data(3) = &H1A
        Data(4) = &H0
        Data(5) = &H2
        Data(6) = &H4

        Dim VallL As Double
        ' The *100/100 cancels, leaving 10000 * AMax / DcsMaxV. AMax equal to DcsMaxV gives 10000,
        ' sent as 39 and 16; case 2 turns 10000 back into 100 percent of DcsMaxV.
        VallL = 10000 * (mv.AMax / DcsMaxV * 100 / 100)
        Data(7) = Int(VallL / 256)
        Data(8) = VallL Mod 256
        ' The second register carries AMin the same way.
        VallL = 10000 * (mv.AMin / DcsMaxV * 100 / 100)
        Data(9) = Int(VallL / 256)
        Data(10) = VallL Mod 256
        Return AddCrc(Data)
    End Function

    Public Function ClearYuexian(ByVal Addr As Integer) As Byte()
        Dim Data(10) As Byte
        Data(0) = Addr
        Data(1) = &H10
        Data(2) = &H0
        ' Writes &HFFFF to registers &H26 and &H27; DealData tags the echo ClearWarn.
        Data(3) = &H26
        Data(4) = &H0
        Data(5) = &H2
        Data(6) = &H4
        Data(7) = &HFF
        Data(8) = &HFF
        Data(9) = &HFF
        Data(10) = &HFF

        Return AddCrc(Data)
    End Function

    '--------------------------数据解析----------------------
    Public Function DealData(ByVal Data() As Byte, ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue


        ' Collects the four energy totals for case 14 and stays empty for every other reply.
        Dim listDN As New ArrayList

        ' A frame that fails JudgeCheck returns Nothing, so callers must handle a Nothing result.
        If JudgeCheck(Data) = True Then

            Dim mv As New ModuleValue
            ' sndu is 1 throughout; multiplying by this Double makes the arithmetic Double without
            ' changing values.
            Dim sndu As Double = 1
            ' Dispatches on the function code in byte 1; a code not listed leaves DataType at 0.
            Select Case Data(1)
                ' Function 1 and 2 replies come from ReadYaoXin, and DealReadSwitch supplies their
                ' two state bits.
                Case Is = &H1
                    mv.DataType = CommandType.ReadYaoXinout
                    mv.ArrSwitchState = DealReadSwitch(Data)
                Case Is = &H2
                    mv.DataType = CommandType.ReadYaoXinIN
                    mv.ArrSwitchState = DealReadSwitch(Data)
                ' A single-switch echo is only tagged; its payload is not read.
                Case Is = &H5
                    mv.DataType = CommandType.SetSwitchState
                Case Is = &H3
                    ' Read replies carry no start register, so the payload size picks the decoder.
                    ' With address, function and byte count in front and two check bytes behind,
                    ' Length - 7 is the payload size minus 2: one register gives 0, three give 4,
                    ' and sixteen give 30.
                    Select Case Data.Length - 7
                        Case 0
                            ' Three one-register reads share this length, and only CommandName
                            ' tells them apart; if none matches, DataType stays 0 and nothing is
                            ' decoded.
                            If (CommandName = "读取输出AOO模式") Then
                                mv.DataType = CommandType.ReadAOOMode
                                Dim VallD As Double
                                ' The mode is the whole big-endian 16-bit register.
                                VallD = sndu * (Data(3)) * 256% + Data(4)
                                mv.AOOModeIndex = VallD
                            ElseIf CommandName = "回读遥调输出初始值" Then
                                mv.DataType = CommandType.HdYaoTiaoInitValue
                                Dim VallD As Double
                                ' Inverse of the YaoTiao encoding: raw 5000 gives 5000/10000*16+4
                                ' = 12.
                                VallD = sndu * ((sndu * (Data(3)) * 256% + Data(4)))
                                VallD = sndu * VallD / 10000 * 16 + 4
                                mv.YaoTiaoInitValue = VallD
                            ElseIf CommandName = "回读遥调输出值" Then
                                mv.DataType = CommandType.HdYaoTiaoValue
                                Dim VallD As Double
                                VallD = sndu * ((sndu * (Data(3)) * 256% + Data(4)))
                                VallD = sndu * VallD / 10000 * 16 + 4
                                mv.YaoTiaoValue = VallD
                            End If
                            ' Cleared after use so a stale name cannot tag a later reply.
                            CommandName = ""
                        Case Is = 2
                            mv.DataType = CommandType.ReadAOOSetValue
                            Dim VallL, VallH As Double
                            ' Each register becomes a percentage (raw*100/10000), then a share of
                            ' DcsMaxV; the first register is AMax and the second AMin, matching
                            ' SetAOOValue.
                            VallL = sndu * (Data(3) * 256% + Data(4)) * 100 / 10000
                            VallH = sndu * (Data(5) * 256% + Data(6)) * 100 / 10000
                            mv.AMax = DcsMaxV * (VallL / 100)
                            mv.AMin = DcsMaxV * (VallH / 100)
                        Case Is = 4
                            ' Both switch-output reads return 3 registers, so CommandName selects
                            ' the tag, and the decoding below runs for either.
                            If CommandName = "读取开关量输出0" Then
                                mv.DataType = CommandType.ReadSwitchState0
                            ElseIf CommandName = "读取开关量输出1" Then
                                mv.DataType = CommandType.ReadSwitchState1
                            End If
                            CommandName = ""

                            ' The top three bits of the first byte give DpType, Kglscfxms and
                            ' inverted Yxkzsn, the order SetSwitchState0/1 pack them in.
                            Dim VallD As String = Right(Bin(Data(3), ""), 8)
                            If Val(Mid(VallD, 1, 1)) = 1 Then
                                mv.DpType = True
                            Else
                                mv.DpType = False
                            End If
                            If Val(Mid(VallD, 2, 1)) = 1 Then
                                mv.Kglscfxms = True
                            Else
                                mv.Kglscfxms = False
                            End If
                            If Mid(VallD, 3, 1) = "0" Then
                                mv.Yxkzsn = True
                            Else
                                mv.Yxkzsn = False
                            End If
                            ' The low 7 bits of the second byte, most significant first, go to
                            ' IsAllowParaSwitch 0..6.
                            VallD = Right(Bin(Data(4), ""), 7)
                            For i As Integer = 1 To 7
                                If Val(Mid(VallD, i, 1)) = 1 Then
                                    mv.IsAllowParaSwitch(i - 1) = True
                                Else
                                    mv.IsAllowParaSwitch(i - 1) = False
                                End If
                            Next
                            ' Bytes 5 and 6 are the timer bytes; byte 7 times 100 restores
                            ' McTimer, so 15 gives 1500.
                            mv.CfTimer = Data(5)
                            mv.FwTimer = Data(6)
                            mv.McTimer = 0.1 * Data(7) * 1000
                        Case Is = 6
                            mv.DataType = CommandType.ReadYueXian
                            Dim VallL As String = ""
                            '高于上限1-7
                            VallL = Right(Bin(Data(4), ""), 7)
                            ' Counting from the least significant bit, bit i of Data(4) sets
                            ' ArrIsOutLimitCheck(i), because position 7 - i of the 7-character
                            ' string is bit i.
                            For i As Integer = 0 To 6
                                If Mid(VallL, 7 - i, 1) = "1" Then
                                    mv.ArrIsOutLimitCheck(i) = True
                                Else
                                    mv.ArrIsOutLimitCheck(i) = False
                                End If
                            Next
                            '超上限8-14
                            VallL = Right(Bin(Data(6), ""), 7)
                            ' The same mapping applied to Data(6): bit k goes to entry 7 + k.
                            For i As Integer = 7 To 13
                                If Mid(VallL, 14 - i, 1) = "1" Then
                                    mv.ArrIsOutLimitCheck(i) = True
                                Else
                                    mv.ArrIsOutLimitCheck(i) = False
                                End If
                            Next
                            '低于下限
                            VallL = Left(Right(Bin(Data(7), ""), 8), 1)
                            VallL = VallL + Right(Bin(Data(8), ""), 7)
                            ' The top bit of Data(7) followed by the low 7 bits of Data(8) make 8
                            ' characters, walked from the right. Bit 0 of Data(8) lands in
                            ' ArrWarnRecord(0), and the top bit of Data(7) lands in entry 7.
                            For i As Integer = 8 To 1 Step -1
                                If Mid(VallL, i, 1) = "1" Then
                                    mv.ArrWarnRecord(8 - i) = True
                                Else
                                    mv.ArrWarnRecord(8 - i) = False
                                End If
                            Next
                            '超下限
                            VallL = Left(Right(Bin(Data(9), ""), 8), 1)
                            VallL = VallL + Right(Bin(Data(10), ""), 7)
                            ' The same walk over Data(9) and Data(10) fills entries 8 to 15.
                            For i As Integer = 8 To 1 Step -1
                                If Mid(VallL, i, 1) = "1" Then
                                    mv.ArrWarnRecord(16 - i) = True
                                Else
                                    mv.ArrWarnRecord(16 - i) = False
                                End If
                            Next
                        Case Is = 8
                            mv.DataType = CommandType.ReadModeBasicPara
                            mv.Addr = Data(3)
                            Dim VallH As String
                            Dim VallL As String
                            ' The top two bits give ParityIndex 0..3, and a low nibble of
                            ' 0011..0111 gives BtlIndex 0..4; any other nibble leaves BtlIndex at
                            ' 0.
                            VallL = Right(Bin(Data(4), ""), 8)
                            VallH = Left(VallL, 2)
                            If VallH = "00" Then
                                mv.ParityIndex = 0
                            ElseIf VallH = "01" Then
                                mv.ParityIndex = 1
                            ElseIf VallH = "10" Then
                                mv.ParityIndex = 2
                            ElseIf VallH = "11" Then
                                mv.ParityIndex = 3
                            End If
                            VallH = Right(VallL, 4)
                            If VallH = "0011" Then
                                mv.BtlIndex = 0
                            ElseIf VallH = "0100" Then
                                mv.BtlIndex = 1
                            ElseIf VallH = "0101" Then
                                mv.BtlIndex = 2
                            ElseIf VallH = "0110" Then
                                mv.BtlIndex = 3
                            ElseIf VallH = "0111" Then
                                mv.BtlIndex = 4
                            End If
                            ' Ubb and Ibb are 16-bit registers. The update time is the high byte
                            ' of its register times 10, and Data(10) is skipped.
                            mv.Ubb = sndu * Data(5) * 256% + Data(6)
                            mv.Ibb = sndu * Data(7) * 256% + Data(8)
                            mv.DataUpdateTime = Data(9) * 10
                            mv.AutoUploadTimer = sndu * Data(11) * 256% + Data(12)
                        Case Is = 12
                            mv.DataType = CommandType.SingleSearch
                            ' The station address is taken from the frame header rather than from
                            ' the payload.
                            mv.Addr = Data(0)
                            ' U0 is a plain 16-bit register. I0 is stored in tenths, so 50 gives
                            ' 5, and the Integer field rounds any fraction.
                            mv.U0 = sndu * Data(7) * 256% + Data(8)
                            mv.I0 = (sndu * Data(9) * 256% + Data(10)) / 10
                            Dim VallD As String = Right(Bin(Data(12), ""), 8)
                            Dim BTLindex As String = ""
                            Select Case Right(VallD, 4)
                                Case "0011"
                                    BTLindex = "1200"
                                Case "0100"
                                    BTLindex = "2400"
                                Case "0101"
                                    BTLindex = "4800"
                                Case "0110"
                                    BTLindex = "9600"
                                Case "0111"
                                    BTLindex = "19200"
                            End Select
                            Select Case Left(VallD, 2)
                                Case "00"
                                    BTLindex = BTLindex + ",n,8,1"
                                Case "01"
                                    BTLindex = BTLindex + ",e,8,1"
                                Case "10"
                                    BTLindex = BTLindex + ",o,8,1"
                                Case "11"
                                    BTLindex = BTLindex + ",n,8,2"
                            End Select
                            ' Ubb and Ibb come from the last two registers of the search reply.
                            mv.Ubb = sndu * Data(13) * 256% + Data(14)
                            mv.Ibb = sndu * Data(15) * 256% + Data(16)
                        Case Is = 14    '读电能量
                            mv.DataType = CommandType.ReadElec
                            '获取当前的时间
                            mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            Dim dic As New Dictionary(Of String, String)
                            Dim valL As Double = 0#, valF As String = ""
                            ' Each total is a big-endian 32-bit count scaled by
                            ' U0*Ubb*I0*Ibb/10800000, using the parameters rather than mv's
                            ' defaults. A count of 43200 with U0 250, I0 5 and both ratios 1 gives
                            ' 43200*1250/10800000 = 5.000 kWh.
                            valL = sndu * Data(3) * 16777216 + sndu * Data(4) * 65536
                            valL = valL + sndu * Data(5) * 256 + sndu * Data(6)
                            valL = sndu * valL * U0 * Ubb * I0 * Ibb / 10800000
                            listDN.Add(valL)
                            ' Stored as "value,kWh,time" under a fixed key; the four keys differ,
                            ' so the Add calls cannot clash.
                            valF = Format(valL, "0.000") + "," + "kWh" + "," + mv.GatherTime
                            dic.Add("正向有功总电能", valF)
                            ' The next 4-byte groups repeat the decoding for the reverse active
                            ' total, then the forward and reverse reactive totals.
                            valL = sndu * Data(7) * 16777216 + sndu * Data(8) * 65536
                            valL = valL + sndu * Data(9) * 256 + sndu * Data(10)
                            valL = sndu * valL * U0 * Ubb * I0 * Ibb / 10800000
                            listDN.Add(valL)
                            valF = Format(valL, "0.000") + "," + "kWh" + "," + mv.GatherTime
                            dic.Add("反向有功总电能", valF)
                            valL = sndu * Data(11) * 16777216 + sndu * Data(12) * 65536
                            valL = valL + sndu * Data(13) * 256 + sndu * Data(14)
                            valL = sndu * valL * U0 * Ubb * I0 * Ibb / 10800000
                            listDN.Add(valL)
                            valF = Format(valL, "0.000") + "," + "kWh" + "," + mv.GatherTime
                            dic.Add("正向无功总电能", valF)
                            valL = sndu * Data(15) * 16777216 + sndu * Data(16) * 65536
                            valL = valL + sndu * Data(17) * 256 + sndu * Data(18)
                            valL = sndu * valL * U0 * Ubb * I0 * Ibb / 10800000
                            listDN.Add(valL)
                            valF = Format(valL, "0.000") + "," + "kWh" + "," + mv.GatherTime
                            dic.Add("反向无功总电能", valF)
                            mv.ValueHsh = dic
                            ' DNArr holds the same totals as numbers: forward active, reverse
                            ' active, forward reactive, reverse reactive.
                            mv.DNArr = listDN
                        Case Is = 18
                            mv.DataType = CommandType.ReadBasicPara
                            mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            Dim dic As New Dictionary(Of String, String)
                            ' Full-scale power base used by the power readings below.
                            Dim VallD As Double = sndu * U0 * Ubb * I0 * Ibb
                            Dim VallF As String = ""
                            ' Voltage is raw*U0*Ubb/10000, so raw 8800 with U0 250 and Ubb 1 reads
                            ' 220.000 V.
                            VallF = Format(sndu * (sndu * (Data(3)) * 256% + Data(4)) * U0 * Ubb / 10000, "0.000")
                            VallF = VallF + "," + "V" + "," + mv.GatherTime
                            dic.Add("电压", VallF)
                            VallF = Format(sndu * (sndu * Data(5) * 256% + Data(6)) * I0 * Ibb / 10000, "0.000")
                            VallF = VallF + "," + "A" + "," + mv.GatherTime
                            dic.Add("电流", VallF)
                            ' Active and reactive powers go through BM, while apparent power uses
                            ' the unsigned hi*256+lo form. All powers are divided by a further
                            ' 1000 to report kW, kvar or kVA.
                            VallF = Format(sndu * BM(Data(7), Data(8)) * VallD / 10000 / 1000, "0.000")
                            VallF = VallF + "," + "kW" + "," + mv.GatherTime
                            dic.Add("有功功率", VallF)
                            VallF = Format(sndu * BM(Data(9), Data(10)) * VallD / 10000 / 1000, "0.000")
                            VallF = VallF + "," + "kvar" + "," + mv.GatherTime
                            dic.Add("无功功率", VallF)
                            VallF = Format(sndu * (sndu * Data(11) * 256% + Data(12)) * VallD / 10000 / 1000, "0.000")
                            VallF = VallF + "," + "kVA" + "," + mv.GatherTime
                            dic.Add("视在功率", VallF)
                            ' Power factor has no scale base and an empty unit field.
                            VallF = Format(sndu * (sndu * BM(Data(13), Data(14))) / 10000, "0.000")
                            VallF = VallF + "," + "" + "," + mv.GatherTime
                            dic.Add("功率因数", VallF)
                            ' Frequency is raw/100, so 5000 reads 50.000 Hz.
                            VallF = Format(sndu * (sndu * Data(15) * 256% + Data(16)) / 100, "0.000")
                            VallF = VallF + "," + "Hz" + "," + mv.GatherTime
                            dic.Add("频率", VallF)
                            VallF = Format(sndu * BM(Data(17), Data(18)) * VallD / 10000 / 1000, "0.000")
                            VallF = VallF + "," + "kW" + "," + mv.GatherTime
                            dic.Add("基波有功功率", VallF)
                            VallF = Format(sndu * BM(Data(19), Data(20)) * VallD / 10000 / 1000, "0.000")
                            VallF = VallF + "," + "kW" + "," + mv.GatherTime
                            dic.Add("谐波有功功率", VallF)
                            VallF = Format(sndu * BM(Data(21), Data(22)) * VallD / 10000 / 1000, "0.000")
                            VallF = VallF + "," + "kvar" + "," + mv.GatherTime
                            dic.Add("基波无功功率", VallF)
                            mv.ValueHsh = dic
                        Case Is = 30
                            mv.DataType = CommandType.ReadSwitchLimit
                            Dim VallH As Double
                            VallH = sndu * U0 * Ubb * I0 * Ibb
                            ' Mirrors SetSwitchUpperLimit's scaling: Data(3..16) are the seven
                            ' upper limits, Data(17..18) the zero eighth register, and
                            ' Data(19..32) the lower limits.
                            mv.SwitchParaWarnUpperLimit(0) = (sndu * Data(3) * 256% + sndu * Data(4)) * U0 * Ubb / 10000
                            mv.SwitchParaWarnUpperLimit(1) = (sndu * Data(5) * 256% + sndu * Data(6)) * I0 * Ibb / 10000
                            mv.SwitchParaWarnUpperLimit(2) = sndu * BM(Data(7), Data(8)) * VallH / 10000
                            mv.SwitchParaWarnUpperLimit(3) = sndu * BM(Data(9), Data(10)) * VallH / 10000
                            mv.SwitchParaWarnUpperLimit(4) = (sndu * Data(11) * 256% + sndu * Data(12)) * VallH / 10000
                            mv.SwitchParaWarnUpperLimit(5) = sndu * BM(Data(13), Data(14)) / 10000
                            mv.SwitchParaWarnUpperLimit(6) = (sndu * Data(15) * 256% + sndu * Data(16)) / 100
                            mv.SwitchParaWarnLowerLimit(0) = (sndu * Data(19) * 256% + sndu * Data(20)) * U0 * Ubb / 10000
                            mv.SwitchParaWarnLowerLimit(1) = (sndu * Data(21) * 256% + sndu * Data(22)) * I0 * Ibb / 10000
                            mv.SwitchParaWarnLowerLimit(2) = sndu * BM(Data(23), Data(24)) * VallH / 10000
                            mv.SwitchParaWarnLowerLimit(3) = sndu * BM(Data(25), Data(26)) * VallH / 10000
                            mv.SwitchParaWarnLowerLimit(4) = (sndu * Data(27) * 256% + sndu * Data(28)) * VallH / 10000
                            mv.SwitchParaWarnLowerLimit(5) = sndu * BM(Data(29), Data(30)) / 10000
                            mv.SwitchParaWarnLowerLimit(6) = (sndu * Data(31) * 256% + sndu * Data(32)) / 100
                    End Select

                Case Is = &H10
                    ' Write echoes carry the start register in bytes 2 and 3, turned into four hex
                    ' digits; Data(2)=0 and Data(3)=&H1C give "001C".
                    Dim Hstr As String = Right("00" & Hex(Data(2)), 2) + Right("00" & Hex(Data(3)), 2)
                    Select Case Hstr
                        Case Is = "001C"
                            mv.DataType = CommandType.YaoTiaoInitValue
                        Case Is = "0019"
                            mv.DataType = CommandType.YaoTiaoValue
                        Case Is = "0004"
                            mv.DataType = CommandType.SetModeBasicPara
                        ' An echo is tagged ClearElec only when its 4-digit text equals one of
                        ' these strings.
                        Case "000C", "00" + Hex(14), "00" + Hex(16), "00" + Hex(18), "00" + Hex(12)
                            mv.DataType = CommandType.ClearElec
                        Case Is = "0020"
                            mv.DataType = CommandType.SetSwitchState0
                        Case Is = "0023"
                            mv.DataType = CommandType.SetSwitchState1
                        Case Is = "0028"
                            mv.DataType = CommandType.SetSwitchUpperLimit
                        Case Is = "0030"
                            mv.DataType = CommandType.SetSwitchLowerLimit
                        Case Is = "0018"
                            mv.DataType = CommandType.SetAOOMode
                        Case Is = "001A"
                            mv.DataType = CommandType.SetAOOValue
                        Case Is = "0026"
                            mv.DataType = CommandType.ClearWarn
                    End Select
            End Select
            ' Returned even when no case matched, holding only default fields.
            Return mv
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Converts byte 3 of a function 1 or 2 reply into two states: the two hex digits go through
    ''' ZHuanHuan and are joined, then Val turns the last two characters of the result, last first,
    ''' into state(0) and state(1).
    ''' </summary>
    Private Function DealReadSwitch(ByVal Data() As Byte) As Byte()
        Dim len2 As Integer = 2
        Dim valuel As Integer
        Dim valueH As String = ""
        Dim result As String = ""
        Dim state() As Byte
        Dim check As Long
        ReDim state(len2 - 1)
        check = UBound(Data) + 1
        ' Padding with "0" keeps two digits, so 5 gives "05".
        valueH = Right("0" & Hex(Data(3)), 2)
        result = ZHuanHuan(Left(valueH, 1)) & ZHuanHuan(Right(valueH, 1))
        check = Len(result)
        For valuel = 0 To len2 - 1
            state(valuel) = Val(Mid(result, check - valuel, 1))
        Next valuel
        Return state
    End Function

#End Region

End Class
