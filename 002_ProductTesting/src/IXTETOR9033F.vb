''' <summary>
''' Builds command frames for a three-phase metering module and turns its replies into ModuleValue
''' objects: voltages, currents, power, frequency, energy, switch and alarm state, ratios, address
''' and baud settings. Four wire formats sit side by side: short ASCII commands, binary frames
''' headed 4C 57 with an additive checksum, ASCII frames headed ":" with a character-sum checksum,
''' and binary frames closed by LocalData.CRC. ModuleValue carries settings into the encoders and
''' results out of both DealData overloads. Since several replies share a length, DealData reads and
''' often clears the shared LocalData.CommandName, so callers must set it before parsing and pass
''' the same U0, I0, Ubb and Ibb the encoders used.
''' </summary>
Public Class IXTETOR9033F


    ''' <summary>
    ''' Tags what a parsed reply turned out to be. Values 1 to 7 and 9 are explicit; the members
    ''' after ClearElec count on from it, so ReadPAsc is 10, ReadKG 11, SetKG 12, ReadUI 13, SetBB
    ''' 14, SetAlarm 15, ReadComputeWG 16 and SetComputeWG 17. No member is 0 or 8, so a ModuleValue
    ''' whose DataType DealData never set holds 0 and matches no named member. Inserting a new
    ''' member among the implicit ones renumbers every member after it, which changes any stored or
    ''' compared numeric value.
    ''' </summary>
    Public Enum CommandType
        SearchData = 1
        ReadPara = 2
        SetPara = 3
        ReadParaGB = 4   '读广播
        SetParaGB = 5    '设置广播

        ReadData = 6     '读数据
        ReadElec = 7    '读电能
        ClearElec = 9     '  清除电量
        ReadPAsc 'P读有功，Q读无功，K读开关，设置开关，读变比，设置变比
        ReadKG
        SetKG
        ReadUI
        SetBB
        SetAlarm
        ReadComputeWG
        SetComputeWG
    End Enum
    ''' <summary>
    ''' 模块返回的值类型
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ModuleValue
        Public Length As Long '返回的字节数

        Public ModBtl As String '波特率
        Public ModSetting As String

        ''' <summary>
        ''' In the encoders MV.Addr is the new address written by SetParaGB, SetAddrBtlAsc,
        ''' SetParaHex, SetParaModAsc and SetPara, while the address the frame is sent to comes as a
        ''' separate parameter. In DealData it receives the address reported by a search or
        ''' broadcast reply. Binary frames store it in a Byte, so values outside 0 to 255 raise an
        ''' overflow there.
        ''' </summary>
        Public Addr As Integer
        ''' <summary>
        ''' Defaults are U0 250, I0 5, Ubb 1 and Ibb 1. The clear-energy and alarm encoders divide
        ''' by these fields, so they must be nonzero before those encoders run. DealData overwrites
        ''' them only from range replies, where U0 is stored as twice the reported value, so a
        ''' reported 125 becomes 250.
        ''' </summary>
        Public U0 As Integer = 250 '铭牌电压
        Public I0 As Integer = 5 '铭牌电流
        Public Ubb As Integer = 1 '电压变比
        Public Ibb As Integer = 1 '电流变比
        ''' <summary>
        ''' Held as text but added to 3 before it is sent; VB converts the string to a number for
        ''' the addition, so "2" is sent as 5 and non-numeric text throws. The broadcast-read branch
        ''' of DealData stores the raw baud byte here without subtracting 3, so the value read back
        ''' is not in the same range as the value the encoders expect.
        ''' </summary>
        Public Btlindex As String '波特率档号
        ''' <summary>
        ''' Compared with 0 in SetParaGB: 0 sends ProtocolIndex unchanged, any other value sets bit
        ''' 7 of that byte. DealData fills it with 0 or 1 from the broadcast reply and leaves it
        ''' unset when the decoded character is neither.
        ''' </summary>
        Public VerfyIndex As String  '校验档号
        Public ModType As String '设备型号

        ''' <summary>
        ''' Set by DealData to name the recognised reply; callers switch on it to know which of the
        ''' other fields were filled for this reply.
        ''' </summary>
        Public DataType As CommandType
        ''' <summary>
        ''' Local time in "yyyy-MM-dd HH:mm:ss" form, taken once per reply and appended to every
        ''' ValueHsh entry of that reply so all readings share one timestamp.
        ''' </summary>
        Public GatherTime As String
        ''' <summary>
        ''' Keys are the quantity names DealData uses; each value is "number,unit,time", with an
        ''' empty unit for power factor, for example "250.000,V,&lt;time&gt;". It stays Nothing for
        ''' replies that carry no readings, such as acknowledgements, range or switch replies.
        ''' </summary>
        Public ValueHsh As Dictionary(Of String, String)
        ''' <summary>
        ''' After an energy read it holds four Doubles in the order forward active, reverse active,
        ''' forward reactive, reverse reactive, the same order as the four ValueHsh energy entries
        ''' and as SetElecArr.
        ''' </summary>
        Public DnArr As New ArrayList '清除电能掉电保持

        ''' <summary>
        ''' Single characters taken by DealData from LocalData.ZHuanHuan output. The switch encoders
        ''' compare KGOut numerically with 1 or 0, so it must hold a digit; empty text would fail
        ''' that conversion.
        ''' </summary>
        Public KGOut As String '输出继电器
        Public KGIn0, KGIn1 As String '输入继电器
        ''' <summary>
        ''' With KGOut equal to 1, TDindex 0 or 2 makes SetKGasc and SetKGHex send output value 1
        ''' and TDindex 1 sends 2; any other combination sends 0. The 14-character "&gt;" switch
        ''' reply forces it to 0 when the alarm number is above 0.
        ''' </summary>
        Public TDindex As Integer '脉冲档号
        ''' <summary>
        ''' Set only by the 14-character "&gt;" switch reply: True when the reported alarm number is
        ''' 0, False otherwise.
        ''' </summary>
        Public TDEnabled As Boolean '脉冲功能是否允许

        ''' <summary>
        ''' Added into the last setting byte of SetParaGB, so it must stay below 0x80 to keep clear
        ''' of the bit that VerfyIndex controls. DealData decodes 0 to 3 from the broadcast reply.
        ''' </summary>
        Public ProtocolIndex As Integer  '协议档号


        ''' <summary>
        ''' User-facing alarm limits as numeric text. Every alarm encoder multiplies them by a
        ''' factor chosen by AlarmPara to get the raw 16-bit device value, and every switch-reply
        ''' decoder divides the raw value back by the same factor. CDbl in the encoders throws on
        ''' empty or non-numeric text.
        ''' </summary>
        Public AlarmUP As String '高报警电量
        Public AlarmDown As String '低报警电量
        ''' <summary>
        ''' Alarm quantity number as text, such as "1". It selects the scale factor in every alarm
        ''' encoder and decoder, and the binary encoders send it as one byte, so it must be a number
        ''' from 0 to 255 written without leading zeros.
        ''' </summary>
        Public AlarmPara As String



        ''' <summary>
        ''' False is sent as 0 and True as 1 by SetWGCompute; DealData sets it from a one-register
        ''' reply holding 0 or 1 and leaves it False for any other value.
        ''' </summary>
        Public WGCompute As Boolean  '无功算法
        ''' <summary>
        ''' Four values (indices 0 to 3) in the same order as DnArr. Each ClearElec encoder turns
        ''' every entry into a raw counter from U0, I0, Ubb and Ibb; 1 with U0 250, I0 5 and both
        ''' ratios 1 becomes 9,600,000.
        ''' </summary>
        Public SetElecArr(3) As Double '设置的清除电能查询值，用于软件传出发送命令时校核用
    End Class

    ''' <summary>
    ''' Returns a fixed nine-byte frame with no address parameter and no computed checksum. When
    ''' LocalData.CommandName is "读广播", the binary DealData labels the matching one-byte reply
    ''' ReadParaGB.
    ''' </summary>
    Function ReadParaGB() As Byte()
        Dim cmd(8) As Byte
        cmd(0) = &HF9
        cmd(1) = &HCA
        cmd(2) = &HA5
        cmd(3) = &H4C
        cmd(4) = &H57
        cmd(5) = &HFF
        cmd(6) = &H1
        cmd(7) = &H0
        cmd(8) = &HD
        Return cmd
    End Function
    ''' <summary>
    ''' Builds a 12-byte frame: the same first six bytes as ReadParaGB, command byte 2, MV.Addr, the
    ''' baud index plus 3, a byte combining ProtocolIndex with the VerfyIndex flag, a checksum and
    ''' 0x0D. The frame carries no separate target address, so every module that accepts it takes
    ''' the same settings.
    ''' </summary>
    Function SetParaGB(ByVal Mv As ModuleValue) As Byte()
        Dim cmd(11) As Byte
        Dim SumSetData As Double
        '0xF9,0xCA,0xA5,0x4C，0x57，0xFF，0x02, 地址
        '存储器地址&H7B 波特率分频档号（设置内部波特率），
        '&H7C 校验位档号（设置内部波特率）,
        '&H7D 协议框架档号,
        '[&H7C起:&H7D对应档号]总和MOD 256 , 0x0D
        SumSetData = 0
        Dim VerifyEnable As Boolean = False

        cmd(0) = &HF9 '0xF9,
        cmd(1) = &HCA '0xCA,
        cmd(2) = &HA5 '0xA5,
        cmd(3) = &H4C '0x4C
        cmd(4) = &H57 '0x57
        cmd(5) = &HFF '&HFF
        cmd(6) = &H2 '上位机读广播通讯命令（其他主机收到不作为）
        cmd(7) = Val(Mv.Addr) '存储器地址

        ' Btlindex is text; adding 3 converts it, so "2" gives 5. Non-numeric text throws here,
        ' and a result above 255 overflows the byte.
        cmd(8) = Mv.Btlindex + 3 '波特率档号


        VerifyEnable = False
        ' VerfyIndex 0 sends ProtocolIndex alone; any other value adds 0x80, so ProtocolIndex 1
        ' becomes 0x81.
        If Mv.VerfyIndex = 0 Then
            cmd(9) = (Mv.ProtocolIndex)
            VerifyEnable = True

        Else
            cmd(9) = &H80 + Mv.ProtocolIndex
            VerifyEnable = False

        End If


        SumSetData = &H0

        ' The checksum starts at the 0xFF byte, not at the header, and runs through the setting
        ' byte. Example with MV.Addr 9, Btlindex "2", VerfyIndex 0 and ProtocolIndex 1: 255 + 2 +
        ' 9 + 5 + 1 = 272, and 272 Mod 256 = 16, so byte 10 is 0x10.
        For i As Integer = 5 To 9
            SumSetData = SumSetData + cmd(i)
        Next

        SumSetData = SumSetData Mod 256
        cmd(10) = SumSetData
        cmd(11) = &HD


        Return cmd
    End Function


    ''' <summary>
    ''' Takes the address as text; Hex converts it to a number first, so "9" gives "$09M" followed
    ''' by CR. Right keeps only the last two hex digits, so an address above 255 wraps, 0x109 giving
    ''' "09". There is no checksum in this ASCII form.
    ''' </summary>
    Public Function SearchCmdAsc(ByVal Addr As String) As String
        Dim ReturnStr As String

        'Asc协议中,"$"+2位地址+"M"+"\r"
        ReturnStr = "$" & Right("00" & Hex(Addr), 2) & "M" & vbCr

        Return ReturnStr


    End Function

    ''' <summary>
    ''' 读波特率
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ReadBTLASC(ByVal Addr As Integer) As String
        ' Same layout as SearchCmdAsc: prefix character, address as two hex digits, one command
        ' character and CR, no checksum. Addr 10 gives "$0A2" plus CR.
        Dim ReturnStr As String

        'Asc协议中,"$"+2位地址+"2"+"\r"
        ReturnStr = "$" & Right("00" & Hex(Addr), 2) & "2" & vbCr

        Return ReturnStr

    End Function

    ''' <summary>
    ''' 读数据
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ReadDataASC(ByVal Addr As Integer) As String
        ' Data read in the same form with the "#" prefix. Addr 255 gives "#FFA" plus CR, while 256
        ' wraps to "#00A" because only two digits are kept.
        Dim ReturnStr As String

        'Asc协议中,"#"+2位地址+"A"+"\r"
        ReturnStr = "#" & Right("00" & Hex(Addr), 2) & "A" & vbCr

        Return ReturnStr

    End Function

    ''' <summary>
    '''  读有功
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadPASC(ByVal Addr As Integer) As String
        ' Active-power read in the "#" form; only the command character differs from ReadDataASC,
        ' so addressing limits are the same.
        Dim ReturnStr As String

        'Asc协议中,"#"+2位地址+"P"+"\r"
        ReturnStr = "#" & Right("00" & Hex(Addr), 2) & "P" & vbCr

        Return ReturnStr

    End Function
    ''' <summary>
    ''' 读电能
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadElecAsc(ByVal Addr As Integer) As String
        Dim ReturnStr As String

        'Asc协议中,"#"+2位地址+W"+"\r"
        ReturnStr = "#" & Right("00" & Hex(Addr), 2) & "W" & vbCr

        Return ReturnStr
    End Function
    ''' <summary>
    ''' Switch-state read in the "#" form. It pads the address with "00" where SetKGasc pads with
    ''' "0"; both keep two characters, so results agree for addresses 0 to 255.
    ''' </summary>
    Public Function ReadKGasc(ByVal Addr As Integer) As String
        Dim ReturnStr As String

        ReturnStr = "#" & Right("00" & Hex(Addr), 2) & "K" & vbCr
        Return ReturnStr
    End Function

    ''' <summary>
    ''' Sends the output-relay state as two hex digits after "K00". TDindex 0 or 2 with KGOut equal
    ''' to 1 gives 01, TDindex 1 with KGOut 1 gives 02, every other combination gives 00. Example:
    ''' Addr 10, TDindex 1, KGOut "1" gives "#0AK0002" plus CR.
    ''' </summary>
    Function SetKGasc(ByVal Addr As Integer, ByVal mv As ModuleValue) As String
        Dim ReturnStr As String
        Dim Value2 As Double

        Value2 = 0
        ' KGOut is a string compared with the number 1, so "1" matches, "0" does not, and empty or
        ' non-numeric text raises a conversion error.
        If mv.TDindex = 0 Then
            If mv.KGOut = 1 Then
                Value2 = 1
            End If
        End If
        If mv.TDindex = 1 Then
            If mv.KGOut = 1 Then
                Value2 = 2
            End If

        End If

        If mv.TDindex = 2 Then
            If mv.KGOut = 1 Then
                Value2 = 1
            End If
        End If

        ' Value2 is a Double holding 0, 1 or 2; Hex turns it into one digit and the padding makes
        ' it two.
        ReturnStr = "#" & Right("0" & Hex(Addr), 2) & "K00" & Right("0" & Hex(Value2), 2) & vbCr


        Return ReturnStr
    End Function
    ''' <summary>
    ''' Range and ratio read in the "$" form with command character "3"; addressing as in
    ''' SearchCmdAsc.
    ''' </summary>
    Public Function ReadUIasc(ByVal Addr As Integer) As String
        Dim ReturnStr As String
        '$addr3
        ReturnStr = "$" & Right("00" & Hex(Addr), 2) & "3" & vbCr
        Return ReturnStr

    End Function

    ''' <summary>
    ''' Writes both ratios as two hex digits each right after the address. Addr 3, Ubb 1 and Ibb 5
    ''' give "%030105" plus CR. A ratio above 255 loses its higher digits because Right keeps only
    ''' two characters.
    ''' </summary>
    Function SetBBasc(ByVal Addr As Integer, ByVal Mv As ModuleValue) As String
        Dim ReturnStr As String

        '%addrubbibb

        ReturnStr = "%" & Right("0" & Hex(Addr), 2) & Right("00" & Hex(Mv.Ubb), 2) & Right("00" & Hex(Mv.Ibb), 2) & vbCr


        Return ReturnStr

    End Function

    ''' <summary>
    ''' The current address (Addr) and the new one (MV.Addr) go side by side, then the baud index
    ''' plus 3 in decimal, not hex, wrapped in "000" and "00". Example: Addr 1, MV.Addr 9, Btlindex
    ''' "2": Str(5) is " 5", Trim leaves "5", giving "%0109000500" plus CR. A sum of 10 or more
    ''' would make that field one character longer.
    ''' </summary>
    Function SetAddrBtlAsc(ByVal Addr As Integer, ByVal MV As ModuleValue) As String
        '%Addraddr00{?}00\r
        '寄存器地址0x7b是档号，7b=3为2400，7B=4为4800 ,7b=5为9600
        Dim ReturnStr As String
        ReturnStr = "%" & Right("0" & Hex(Addr), 2) & Right("0" & Hex(MV.Addr), 2)
        ReturnStr = ReturnStr & "000" & Trim(Str(MV.Btlindex + 3)) & "00" & vbCr

        Return ReturnStr

    End Function

    ''' <summary>
    ''' Builds "&amp;", the address, four 12-hex-digit energy counters and a character-sum checksum.
    ''' Each value in MV.SetElecArr is scaled to a device counter using U0, I0, Ubb and Ibb; TD
    ''' stays 1 and only multiplies, so it leaves the result unchanged.
    ''' </summary>
    Function ClearElecAsc(ByVal Addr As Integer, ByVal MV As ModuleValue) As String
        Dim i As Integer
        Dim ReturnStr As String
        Dim SumData As Double
        Dim ElecData(3) As Double
        Dim TD As Double

        '&acdaaaaaaaabbbbbbbbccccccccddddddddsum\r
        '除 9：1000：1311：51cd1
        '
        'a 操作字（0000001000h为清除电能操作）、b 正向 c 反向 d 输入继电器原值（16进制）共12个ascii码（有功，
        'c 正向无功 d 反向无功）一共46个，校验字节为sum，校验方式为前面字节总和模 256。
        'X100*4
        TD = 1
        '假设用户设定为电表能显示前提下应稍小一个脉冲常数，三相四线电表上限取值为9999.9，
        'hex最大（FFFF）值为1111.11,脉冲常数（V*I）=1000*3600=3600000
        '脉冲常数（V*I）转换为10进制五级的数为3*1000*3600=10800000
        '脉冲常数（V*I）转换为10进制五级的数为9*（1000*3600/3000/3600）=2.7
        '脉冲常数*电量/表上限（9999.9830.93776），即1111.1111*电量为10进制五级的数为 2.7*1111.111
        '最大输入电量为9999.90，设定电量不能大于9999.90否则超差
        '
        For i = 1 To 4
            ' Example: a SetElecArr value of 1 with U0 250, I0 5, Ubb 1 and Ibb 1 gives 1 ×
            ' 10,800,000 / 1250 = 8640, times 1111.111… = 9,600,000 after rounding. The string
            ' DealData divides a 52-character ">" reply by the same factors, so 9,600,000 reads
            ' back as 1.
            ElecData(i - 1) = Math.Round(TD * MV.SetElecArr(i - 1) * 3 * 1000 * 3600 / (MV.U0 * MV.I0) / (MV.Ubb * MV.Ibb) * 1111.111111111111)
        Next
        ReturnStr = "&" & Right("0" & Hex(Addr), 2)
        ' Each LocalData.Qhex result is left-padded with zeros and cut to its last 12 characters,
        ' so every counter occupies exactly 12 hex digits; any digits beyond 12 are dropped.
        ReturnStr = ReturnStr & Right("000000000000" & LocalData.Qhex(ElecData(0)), 12) & Right("000000000000" & LocalData.Qhex(ElecData(1)), 12) & Right("000000000000" & LocalData.Qhex(ElecData(2)), 12) & Right("000000000000" & LocalData.Qhex(ElecData(3)), 12)

        SumData = 0
        ' The checksum adds the character codes of everything built so far, including "&" and the
        ' address, keeps the sum Mod 256 and appends it as two hex digits before CR.
        For i = 1 To Len(ReturnStr)
            SumData = SumData + Asc(Mid(ReturnStr, i, 1))
        Next

        SumData = SumData Mod 256
        ReturnStr = ReturnStr & Right("0" & Hex(SumData), 2) & vbCr

        Return ReturnStr

    End Function

    ''' <summary>
    ''' Converts the displayed alarm limits to raw 16-bit device values, checks their range, then
    ''' sends "%", the address, the alarm number as two hex digits and both limits as four hex
    ''' digits each. When a check fails it leaves through Exit Function, so the caller receives
    ''' Nothing and has no command to send.
    ''' </summary>
    Function SetAlarmasc(ByVal Addr As Integer, ByVal MV As ModuleValue) As String
        Dim Stra As String = ""
        Dim HexValue As Double = 1
        Dim HexDate1 As String
        Dim AlarmU, AlarmD As Double
        Dim AlarmUstr, AlarmDstr As String
        '%addraddr变化量档号2bytes变化量上限4bytes变化量下限4bytes00\r
        'ushort aAlarmData,aAlarmUp,aAlarmLow;//数据报警字，数据报警上限，数据报警下限
        'uchar aAlarmValue;//数据报警结构，按bit表示，bit0- bit7分别表示
        'Ua,Ia,Uc,Ic,Pa,W,Pc,P,Q,正有，反有，正无，反无
        '设置变化量和上下限，并使能
        'bit5~bit0 选择报警电量种类
        'bit8~bit15=0x19，使能报警；=0x00，不使能报警.
        'U0，上限电压；I0，上限电流
        '档位：
        '0：
        '1：15BB/U0,15BB/I0
        Stra = "%" & Right("0" & Hex(Addr), 2)
        HexDate1 = Right("00" & Hex(Val(MV.AlarmPara)), 2)
        ' Factor chosen by AlarmPara: "1" with U0 250 and Ubb 1 gives 10000 / 250 = 40, so a limit
        ' of 300 becomes 12000. "0" and any number not listed keep factor 1. Because AlarmPara is
        ' compared as text here, "01" matches no case and also keeps 1.
        Select Case MV.AlarmPara

            Case "1", "3", "5", "14"
                HexValue = HexValue / (MV.U0 * MV.Ubb) * 10000
            Case "2", "4", "6", "15"
                HexValue = HexValue / (MV.I0 * MV.Ibb) * 10000
            Case "7", "8"
                HexValue = HexValue / (3 * MV.U0 * MV.I0 * MV.Ubb * MV.Ibb) * 10000
            Case "0"
                HexValue = HexValue
            Case "9"
                HexValue = HexValue * 10000
            Case "13"
                HexValue = HexValue * 100
            Case "10", "11", "12", "16"
                HexValue = HexValue / (MV.U0 * MV.I0 * MV.Ubb * MV.Ibb) * 10000

        End Select


        ' CDbl throws on empty or non-numeric limit text, before any range check runs.
        AlarmU = (CDbl(MV.AlarmUP) * HexValue)
        AlarmD = (CDbl(MV.AlarmDown) * HexValue)
        ' Alarm numbers 9 and 13 accept raw upper limits up to 10000, all others up to 32767; in
        ' every case the lower limit must be between 0 and the upper. The example values 12000 and
        ' 4000 pass the 32767 check.
        If MV.AlarmPara = 9 Then
            If (AlarmU > 10000) Or (AlarmD < 0) Or (AlarmD > AlarmU) Then
                Exit Function
            End If

        End If
        If MV.AlarmPara = 13 Then
            If (AlarmU > 10000) Or (AlarmD < 0) Or (AlarmD > AlarmU) Then

                Exit Function
            End If

        End If
        If (MV.AlarmPara <> 9) And (MV.AlarmPara <> 13) Then
            If (AlarmU > 32767) Or (AlarmD < 0) Or (AlarmD > AlarmU) Then

                Exit Function
            End If

        End If

        ' Hex rounds a fractional value to a whole number first; Right keeps four digits, so 12000
        ' becomes "2EE0" and 4000 becomes "0FA0". With Addr 10 and AlarmPara "1" the result is
        ' "%0A012EE00FA0" plus CR.
        AlarmUstr = Hex(AlarmU)
        AlarmUstr = Right("0000" & AlarmUstr, 4)
        AlarmDstr = Hex(AlarmD)
        AlarmDstr = Right("0000" & AlarmDstr, 4)
        '
        Stra = Stra & HexDate1 & AlarmUstr & AlarmDstr & vbCr
        Return Stra
    End Function
    ''''''''''''''''''''''''''''''''''''''''''hex协议

    ''' <summary>
    ''' 搜索设备
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SearchCMDHex(ByVal Addr As Integer) As Byte()
        ' Ten-byte frame: header 4C 57, address, the fixed bytes 06 and 03, a two-byte start and a
        ' two-byte count (here 0000 and 0002, as in SearchCMDModAsc and SearchCmdModBus), a
        ' checksum and 0x0D.
        Dim ReturnBtls(9) As Byte
        Dim SumData As Double

        '                   L  W   addr  6   3  0  0   0  2
        'MODBUS协议 命令 16进制 4C 57 09   6  3  0  0  0   2  CrCm  0D
        SumData = 0
        ReturnBtls(0) = &H4C    '0x4C,
        ReturnBtls(1) = &H57    '(0x57,
        ' Addr goes into a Byte, so values outside 0 to 255 raise an overflow exception; the same
        ' holds for every binary builder that assigns Addr directly.
        ReturnBtls(2) = Addr    '自定义地址参数 Addr,
        ReturnBtls(3) = &H6      '0x06,
        ReturnBtls(4) = &H3      '0x03,
        ReturnBtls(5) = &H0      '0x00,
        ReturnBtls(6) = &H0      '0x00,
        ReturnBtls(7) = &H2      '0x02,
        ' The checksum is the sum of bytes from the address through byte 7, low byte only; the two
        ' header bytes are excluded. Addr 9: 9 + 6 + 3 + 0 + 0 + 2 = 20, so byte 8 is 0x14.
        For j As Integer = 2 To 7
            SumData = SumData + ReturnBtls(j)
        Next
        SumData = SumData Mod 256
        ReturnBtls(8) = SumData
        ReturnBtls(9) = &HD

        Return ReturnBtls

    End Function


    ''' <summary>
    ''' 读数据
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ReadDataHex(ByVal Addr As Integer) As Byte()
        ' Same frame as SearchCMDHex with start 0002 and count 9. And &HFF keeps the same low byte
        ' as Mod 256 for these non-negative sums: Addr 1 gives 1 + 6 + 3 + 0 + 2 + 9 = 21,
        ' checksum 0x15.
        Dim ReturnBtls(9) As Byte
        Dim SumData As Double

        '                            L  W   addr  6   3  0  2  0   9
        'MODBUS协议，主机发：  4C 57 ADDr        06   3  0  2  0   9  CrCm  0D
        SumData = 0
        ReturnBtls(0) = &H4C    '0x4C
        ReturnBtls(1) = &H57    '0x57
        ReturnBtls(2) = Addr
        ReturnBtls(3) = &H6      '0x06
        ReturnBtls(4) = &H3      '0x03
        ReturnBtls(5) = &H0      '0x00
        ReturnBtls(6) = &H2      '0x02
        ReturnBtls(7) = &H9      '0x09
        For j As Integer = 2 To 7
            SumData = SumData + ReturnBtls(j)
        Next
        SumData = SumData And &HFF
        ReturnBtls(8) = SumData
        ReturnBtls(9) = &HD

        Return ReturnBtls

    End Function
    ''' <summary>
    ''' Start 001E, count 1. Addr 1 gives 1 + 6 + 3 + 0 + 30 + 1 = 41, checksum 0x29.
    ''' </summary>
    Function ReadSHex(ByVal Addr As Integer) As Byte()
        Dim ReturnBtls(9) As Byte
        Dim SumData As Double

        '                            L  W   addr  6   3  0  0x1e  0   0x1
        'MODBUS协议，主机发：  4C 57 ADDr        06   3  0  0x1e 0   0x1  CrCm  0D
        SumData = 0
        ReturnBtls(0) = &H4C    '0x4C
        ReturnBtls(1) = &H57    '0x57
        ReturnBtls(2) = Addr
        ReturnBtls(3) = &H6      '0x06
        ReturnBtls(4) = &H3      '0x03
        ReturnBtls(5) = &H0      '0x00
        ReturnBtls(6) = &H1E      '0x1E
        ReturnBtls(7) = &H1      '0x01
        For j As Integer = 2 To 7
            SumData = SumData + ReturnBtls(j)
        Next
        SumData = SumData And &HFF
        ReturnBtls(8) = SumData
        ReturnBtls(9) = &HD

        Return ReturnBtls

    End Function


    ''' <summary>
    ''' Start 000B, count 7. Addr 1 gives 1 + 6 + 3 + 0 + 11 + 7 = 28, checksum 0x1C.
    ''' </summary>
    Function ReadPHex(ByVal Addr As Integer) As Byte()
        Dim ReturnBtls(9) As Byte
        Dim SumData As Double

        '                            L  W   addr  6   3  0  0x0b   0   0x7
        'MODBUS协议，主机发：  4C 57  ADDr   06   3     0  0x0B   0   0x7  CrCm  0D
        SumData = 0
        ReturnBtls(0) = &H4C    '0x4C
        ReturnBtls(1) = &H57    '0x57
        ReturnBtls(2) = Addr
        ReturnBtls(3) = &H6      '0x06
        ReturnBtls(4) = &H3      '0x03
        ReturnBtls(5) = &H0      '0x00
        ReturnBtls(6) = &HB      '0x0B
        ReturnBtls(7) = &H7      '0x07
        For j As Integer = 2 To 7
            SumData = SumData + ReturnBtls(j)
        Next
        SumData = SumData And &HFF
        ReturnBtls(8) = SumData
        ReturnBtls(9) = &HD

        Return ReturnBtls

    End Function
    ''' <summary>
    ''' Start 0012, count 12. Addr 1 gives 1 + 6 + 3 + 0 + 18 + 12 = 40, checksum 0x28.
    ''' </summary>
    Function ReadElechex(ByVal Addr As Integer) As Byte()
        Dim ReturnBtls(9) As Byte
        Dim SumData As Double

        '                            L  W  addr   6     3     0     0x12     0     0xC
        'MODBUS协议，主机发：  4C 57  ADDr       06     3     0     0x12     0     0xC  CrCm  0D
        SumData = 0
        ReturnBtls(0) = &H4C    '0x4C
        ReturnBtls(1) = &H57    '0x57
        ReturnBtls(2) = Addr
        ReturnBtls(3) = &H6      '0x06
        ReturnBtls(4) = &H3      '0x03
        ReturnBtls(5) = &H0      '0x00
        ReturnBtls(6) = &H12     '0x12
        ReturnBtls(7) = &HC      '0x0C
        For j As Integer = 2 To 7
            SumData = SumData + ReturnBtls(j)
        Next
        SumData = SumData And &HFF
        ReturnBtls(8) = SumData
        ReturnBtls(9) = &HD

        Return ReturnBtls

    End Function

    ''' <summary>
    ''' Start 001F, count 3. Addr 1 gives 1 + 6 + 3 + 0 + 31 + 3 = 44, checksum 0x2C.
    ''' </summary>
    Function ReadKGHex(ByVal Addr As Integer) As Byte()
        Dim ReturnBtls(9) As Byte
        Dim SumData As Double

        '                            L  W  addr   6     3     0    0x1F    0     0x03
        'MODBUS协议，主机发：  4C 57  ADDr       06     3     0    0x1F    0     0x03  CrCm  0D
        SumData = 0
        ReturnBtls(0) = &H4C    '0x4C
        ReturnBtls(1) = &H57    '0x57
        ReturnBtls(2) = Addr
        ReturnBtls(3) = &H6      '0x06
        ReturnBtls(4) = &H3      '0x03
        ReturnBtls(5) = &H0      '0x00
        ReturnBtls(6) = &H1F     '0x1F
        ReturnBtls(7) = &H3      '0x03
        For j As Integer = 2 To 7
            SumData = SumData + ReturnBtls(j)
        Next
        SumData = SumData And &HFF
        ReturnBtls(8) = SumData
        ReturnBtls(9) = &HD

        Return ReturnBtls

    End Function

    ''' <summary>
    ''' Twelve-byte write frame: header, address, 08, 06, register 0002, 01, then a two-byte output
    ''' value, a checksum over bytes 2 to 9 and 0x0D.
    ''' </summary>
    Function SetKGHex(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim ReturnBtls(11) As Byte
        Dim SumData As Double
        Dim TdIndex As Integer
        Dim TDstr As String
        Dim TDtemp As Double = 0

        TdIndex = Mv.TDindex
        'MODbus:L W addr 8 6  0       0       2       1       0       1  crcm  0D
        '0 0 0 1:开 05 FF 0 0 关 05 00 00
        '               L  W   addr   8     6    0    2      1      0     crcm   0D
        'MODBUS协议，主机发：  4C 57  ADDr     08    06    00  02   01   0        CrCm   0D
        SumData = 0
        ReturnBtls(0) = &H4C    '0x4C
        ReturnBtls(1) = &H57    '0x57
        ReturnBtls(2) = Addr
        ReturnBtls(3) = &H8      '0x08
        ReturnBtls(4) = &H6      '0x06
        ReturnBtls(5) = &H0      '0x00
        ReturnBtls(6) = &H2     '0x02
        ReturnBtls(7) = &H1      '0x01

        ' Same choice as SetKGasc: KGOut 1 with TDindex 0 or 2 gives 1, with TDindex 1 gives 2,
        ' anything else leaves 0.
        If TdIndex = 0 Then ' "第一项"
            If Mv.KGOut = 1 Then
                TDtemp = 1
            End If
        End If

        If TdIndex = 1 Then ' "第二项"
            If Mv.KGOut = 1 Then
                TDtemp = 2
            End If
        End If

        If TdIndex = 2 Then ' "第三项"
            If Mv.KGOut = 1 Then
                TDtemp = 1
            End If
        End If


        If TDtemp = 1 Then
            TDstr = "0001"
        ElseIf TDtemp = 2 Then
            TDstr = "0002"
        Else
            TDstr = "0000"

        End If

        ' TDstr is split into two decimal pairs through Val, so "0002" gives bytes 00 and 02.
        ' Checksum example with Addr 1 and value 1: 1 + 8 + 6 + 0 + 2 + 1 + 0 + 1 = 19, byte 0x13.
        ReturnBtls(8) = Val(Mid(TDstr, 1, 2))

        ReturnBtls(9) = Val(Mid(TDstr, 3, 2))
        SumData = 0
        For j As Integer = 2 To 9
            SumData = SumData + ReturnBtls(j)
        Next
        SumData = SumData And &HFF
        ReturnBtls(10) = SumData
        ReturnBtls(11) = &HD

        Return ReturnBtls

    End Function

    ''' <summary>
    ''' Produces the same bytes as SearchCMDHex; only the checksum operator differs, and And
    ''' &amp;HFF and Mod 256 agree for any address, so both functions return identical frames.
    ''' </summary>
    Function ReadUIHex(ByVal Addr As Integer) As Byte()
        Dim ReturnBtls(9) As Byte
        Dim SumData As Double

        '                            L  W   addr  6   3  0  0   0  2
        'MODBUS协议，主机发：  4C 57 ADDr        06   3  0  0  0  2  CrCm  0D
        SumData = 0
        ReturnBtls(0) = &H4C    '0x4C
        ReturnBtls(1) = &H57    '0x57
        ReturnBtls(2) = Addr
        ReturnBtls(3) = &H6      '0x06
        ReturnBtls(4) = &H3      '0x03
        ReturnBtls(5) = &H0      '0x00
        ReturnBtls(6) = &H0      '0x00
        ReturnBtls(7) = &H2      '0x02
        For j As Integer = 2 To 7
            SumData = SumData + ReturnBtls(j)
        Next
        SumData = SumData And &HFF
        ReturnBtls(8) = SumData
        ReturnBtls(9) = &HD

        Return ReturnBtls

    End Function


    ''' <summary>
    ''' Writes Ubb and Ibb as one byte each after 00 01 01; ratios above 255 overflow the Byte
    ''' assignment. Addr 1, Ubb 1 and Ibb 5 give 1 + 8 + 6 + 0 + 1 + 1 + 1 + 5 = 23, checksum 0x17.
    ''' </summary>
    Function SetBBHex(ByVal Addr As Integer, ByVal MV As ModuleValue) As Byte()
        Dim ReturnBtls(11) As Byte
        Dim SumData As Double

        '                               L  W   addr  8   6     0   1      1   Ubb     Ibb  crcm   0D
        'MODBUS协议，主机发：()   4C 57  ADDr     08   06   00    01    01  ubb  ibb   CrCm  0D
        SumData = 0
        ReturnBtls(0) = &H4C    '0x4C
        ReturnBtls(1) = &H57    '0x57
        ReturnBtls(2) = Addr
        ReturnBtls(3) = &H8       '0x08
        ReturnBtls(4) = &H6      '0x06
        ReturnBtls(5) = &H0      '0x00
        ReturnBtls(6) = &H1      '0x01
        ReturnBtls(7) = &H1      '0x01
        ReturnBtls(8) = MV.Ubb
        ReturnBtls(9) = MV.Ibb
        For j As Integer = 2 To 9
            SumData = SumData + ReturnBtls(j)
        Next
        SumData = SumData And &HFF
        ReturnBtls(10) = SumData
        ReturnBtls(11) = &HD

        Return ReturnBtls

    End Function

    ''' <summary>
    ''' 修改地址波特率
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="mv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function SetParaHex(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        ' Addr is the module's current address and mv.Addr the new one, written after 00 00 01
        ' together with the baud index plus 3. Addr 1, new address 9 and Btlindex "2" give bytes 9
        ' and 5 and the checksum 1 + 8 + 6 + 0 + 0 + 1 + 9 + 5 = 30, byte 0x1E.
        Dim ReturnBtls(11) As Byte
        Dim SumData As Double

        '                               L  W   addr   8   6     0   0     1   newaddr   newbtl   crcm   0D
        'MODBUS协议，主机发：()   4C 57  ADDr      08   06    00  00      01   ADDr      btlindex  crcm  0D
        SumData = 0
        ReturnBtls(0) = &H4C    '0x4C
        ReturnBtls(1) = &H57    '0x57
        ReturnBtls(2) = Val(Addr)
        ReturnBtls(3) = &H8      '0x08
        ReturnBtls(4) = &H6      '0x06
        ReturnBtls(5) = &H0      '0x00
        ReturnBtls(6) = &H0      '0x00
        ReturnBtls(7) = &H1      '0x01
        ReturnBtls(8) = mv.Addr
        ReturnBtls(9) = mv.Btlindex + 3
        For j As Integer = 2 To 9
            SumData = SumData + ReturnBtls(j)
        Next
        SumData = SumData Mod 256
        ReturnBtls(10) = SumData
        ReturnBtls(11) = &HD

        Return ReturnBtls

    End Function
    ''' <summary>
    ''' Builds a 34-byte frame: header and fixed bytes through byte 7, four six-byte energy counters
    ''' at bytes 8, 14, 20 and 26, a checksum over bytes 2 to 31 and 0x0D.
    ''' </summary>
    Function ClearElecHex(ByVal Addr As Integer, ByVal MV As ModuleValue) As Byte()
        Dim ReturnBtls(33) As Byte
        Dim SumData As Double
        Dim ElecData(3) As Double
        Dim HexArr(3) As String
        Dim i As Integer
        '                           L    W    addr   30  16 0 0 0x00 0C AA  A1...... AH A1 ..ah     crcm[0:11]    0D
        'MODBUS协议，主机发：()   4C 57  ADDr      1E  10 0 0 0x00   0C   AA   A1 ......      crcm  0D
        SumData = 0
        ReturnBtls(0) = &H4C    '0x4C
        ReturnBtls(1) = &H57    '0x57
        ReturnBtls(2) = Addr
        ReturnBtls(3) = &H1E      '0x1E
        ReturnBtls(4) = &H10      '0x10
        ReturnBtls(5) = &H0      '0x00
        ReturnBtls(6) = &H0      '0x00
        ReturnBtls(7) = &HC      '0x0c


        ' Same scaling as ClearElecAsc, written as 3 × 1000 × 3600 × 1111.11… / (U0 × I0) / (Ibb ×
        ' Ubb). A value of 1 with U0 250, I0 5 and both ratios 1 gives 9,600,000, which the binary
        ' DealData energy formula turns back into 1.
        ElecData(0) = Math.Round(MV.SetElecArr(0) * 3 * 1000 * 3600 / (MV.U0 * MV.I0) / (MV.Ibb * MV.Ubb) * 1111.111111111111)
        ElecData(1) = Math.Round(MV.SetElecArr(1) * 3 * 1000 * 3600 / (MV.U0 * MV.I0) / (MV.Ibb * MV.Ubb) * 1111.111111111111)
        ElecData(2) = Math.Round(MV.SetElecArr(2) * 3 * 1000 * 3600 / (MV.U0 * MV.I0) / (MV.Ibb * MV.Ubb) * 1111.111111111111)
        ElecData(3) = Math.Round(MV.SetElecArr(3) * 3 * 1000 * 3600 / (MV.U0 * MV.I0) / (MV.Ibb * MV.Ubb) * 1111.111111111111)

        HexArr(0) = LocalData.Qhex(ElecData(0))
        ' Reads the Qhex text two characters at a time; each pair with "&H" in front is converted
        ' by VB into a byte, so "1A" becomes 26. Qhex must return at least 12 hex digits for the
        ' six pairs. HexArr(0) is reused for each of the four counters.
        For i = 0 To 5
            ReturnBtls(i + 8) = "&H" + Mid(HexArr(0), i * 2 + 1, 2)
        Next

        HexArr(0) = LocalData.Qhex(ElecData(1))
        For i = 0 To 5
            ReturnBtls(i + 14) = "&H" + Mid(HexArr(0), i * 2 + 1, 2)
        Next

        HexArr(0) = LocalData.Qhex(ElecData(2))
        For i = 0 To 5
            ReturnBtls(i + 20) = "&H" + Mid(HexArr(0), i * 2 + 1, 2)
        Next

        HexArr(0) = LocalData.Qhex(ElecData(3))
        For i = 0 To 5
            ReturnBtls(i + 26) = "&H" + Mid(HexArr(0), i * 2 + 1, 2)
        Next

        '将A1的值转化以6个字节的数组的hex形式，A1=0000 f05b f07b
        'qhex(一维实数组，实数组，长度，字节序If_Low=0 ,字节序getlength=12)
        '                           L    W    addr    30  16 0 0 00 0c xx  xx xx xx xx xx    xx xx xx xx xx xx   xx xx xx xx xx xx   xx xx xx xx xx xx   00 00 00 00 00 00    cmd crc    0D
        'MODBUS协议，主机发：()   4C 57  addr    1E  10 0 0 00 0c 00  06 00 00 00 00 00  00 00 00 00 00 00 00 00  00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00 00   checksum crcm   0D ：
        'MODBUS协议，从机返 :    L W ADDr   30  10 0 0 0c   SUM   0d
        SumData = 0
        ' The sum covers the address through the last counter byte; the two header bytes are left
        ' out, as in the shorter binary frames.
        For j As Integer = 2 To 31
            SumData = SumData + ReturnBtls(j)
        Next
        SumData = SumData Mod 256
        ReturnBtls(32) = SumData
        ReturnBtls(33) = &HD

        Return ReturnBtls

    End Function
    ''' <summary>
    ''' Binary counterpart of SetAlarmasc: alarm number at byte 9, upper limit at bytes 10 and 11,
    ''' lower at 12 and 13, high byte first, checksum over bytes 2 to 13. Unlike the ASCII and CRC
    ''' alarm builders it applies no range check, so any scaled limit is encoded as given.
    ''' </summary>
    Function SetAlarmHex(ByVal Addr As Integer, ByVal MV As ModuleValue) As Byte()
        Dim ReturnBtls(15) As Byte
        Dim SumData As Double
        Dim HexValue As Double = 1
        Dim AlarmU, AlarmD As Double
        Dim AlarUStr, AlarmDstr As String
        '                               L  W   addr  0c  10     0   0c    08  00  息字节数[L:00]  00  报警档号[0:08]   报警电压(hex) 报警电流(hexl)  crcm  0D
        'MODBUS协议，主机发：()   4C 57  addr      0c  10    00   0c 03 06    00  0x08               00  0x03              0x01 0xf4 0x01 0xf4    0x66    0d
        'MODBUS协议，从机返 :   L W ADDr     0c 10   00 0c  03 CrCm 0d
        'MODBUS协议，从机返 :  4C 57  8A   06  00  05  00  01  01  01  D5  0D
        SumData = 0
        ReturnBtls(0) = &H4C    '0x4C
        ReturnBtls(1) = &H57    '0x57
        ReturnBtls(2) = Addr    '
        ReturnBtls(3) = &HC      '0x0C
        ReturnBtls(4) = &H10      '0x10
        ReturnBtls(5) = &H0      '0x00
        ReturnBtls(6) = &HC      '0x0C
        ReturnBtls(7) = &H3      '0x03
        ReturnBtls(8) = &H0      '0x00
        ' The AlarmPara text is converted to a byte here, so it must be a number from 0 to 255.
        ReturnBtls(9) = MV.AlarmPara   '报警档号

        '计算报警值
        '这里的处理需重新计算是因为软件里设置的是报警上限的字节数*变量系数，仅是为了界面的友好性，
        '此处实际传出的是标准数值
        HexValue = 1
        Select Case MV.AlarmPara

            Case "1", "3", "5", "14"
                HexValue = HexValue / (MV.U0 * MV.Ubb) * 10000
            Case "2", "4", "6", "15"
                HexValue = HexValue / (MV.I0 * MV.Ibb) * 10000
            Case "7", "8"
                HexValue = HexValue / (3 * MV.U0 * MV.I0 * MV.Ubb * MV.Ibb) * 10000
            Case "0"
                HexValue = HexValue
            Case "9"
                HexValue = HexValue * 10000
            Case "13"
                HexValue = HexValue * 100
            Case "10", "11", "12", "16"
                HexValue = HexValue / (MV.U0 * MV.I0 * MV.Ubb * MV.Ibb) * 10000

        End Select


        AlarmU = (CDbl(MV.AlarmUP) * HexValue)
        AlarmD = (CDbl(MV.AlarmDown) * HexValue)
        ' Hex rounds the limit to a whole number and Right keeps four digits: 12000 gives "2EE0",
        ' split into 0x2E and 0xE0. A value above 0xFFFF keeps only its last four digits.
        AlarUStr = Hex(AlarmU)
        AlarUStr = Right("0000" & AlarUStr, 4)
        ReturnBtls(10) = Val("&H" + Mid(AlarUStr, 1, 2))
        ReturnBtls(11) = Val("&H" + Mid(AlarUStr, 3, 2))
        AlarmDstr = Hex(AlarmD)
        AlarmDstr = Right("0000" & AlarmDstr, 4)
        ReturnBtls(12) = Val("&H" + Mid(AlarmDstr, 1, 2))
        ReturnBtls(13) = Val("&H" + Mid(AlarmDstr, 3, 2))
        SumData = 0
        For j As Integer = 2 To 13
            SumData = SumData + ReturnBtls(j)
        Next
        SumData = SumData And &HFF
        ReturnBtls(14) = SumData
        ReturnBtls(15) = &HD

        Return ReturnBtls


    End Function
    '''''''''''''''''''''''''''''''''''''''''''''ModbusAscii

    ''' <summary>
    ''' 搜索设备
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SearchCMDModAsc(ByVal Addr As Integer) As String
        ' ASCII frame: ":", the address as two hex digits, a fixed body, a two-digit checksum and
        ' CR LF. The checksum covers characters 2 to 13, the twelve characters after ":", and adds
        ' their character codes rather than the byte values the hex digits spell.
        Dim ReturnStr As String
        Dim SumData As Double
        'DLT645 lrc 需ascill转化为hex再累加
        SumData = 0
        ReturnStr = ":" & Right("0" & Hex(Addr), 2) & "0300000002"
        SumData = 0
        ' Addr 1 gives ":010300000002"; the twelve digits are 48 each plus 0, 1, 0, 3, 0, 0, 0, 0,
        ' 0, 0, 0, 2, so the sum is 576 + 6 = 582. 582 Mod 256 = 70, and the frame ends with "46"
        ' and CR LF.
        For i As Integer = 2 To 13
            SumData = SumData + Asc(Mid(ReturnStr, i, 1))
        Next

        SumData = SumData Mod 256
        ReturnStr = ReturnStr & Right("00" & Trim(Hex(SumData)), 2)
        ReturnStr = ReturnStr + ControlChars.CrLf
        Return ReturnStr

    End Function

    ''' <summary>
    ''' 读数据
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadDataModasc(ByVal Addr As Integer) As String
        ' Same form as SearchCMDModAsc with start 0002 and count 9; the twelve-character checksum
        ' window still fits because the body length is unchanged.
        Dim ReturnStr As String
        Dim SumData As Double
        'DLT645 lrc 需ascill转化为hex再累加
        ReturnStr = ":" & Right("0" & Hex(Addr), 2) & "0300020009"
        '小于128减48
        SumData = 0
        For i As Integer = 2 To 13
            SumData = SumData + Asc(Mid(ReturnStr, i, 1))
        Next
        SumData = SumData Mod 256
        ReturnStr = ReturnStr & Right("00" & Trim(Hex(SumData)), 2)
        ReturnStr = ReturnStr + ControlChars.CrLf
        Return ReturnStr

    End Function

    ''' <summary>
    '''  读有功
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadPModAsc(ByVal Addr As Integer) As String
        ' Start 000B, count 7, same framing and checksum window.
        Dim ReturnStr As String
        Dim SumData As Double
        'DLT645 lrc 需ascill转化为hex再累加
        ReturnStr = ":" & Right("0" & Hex(Addr), 2) & "03000B0007"
        '小于128减48
        SumData = 0
        For i As Integer = 2 To 13
            SumData = SumData + Asc(Mid(ReturnStr, i, 1))
        Next
        SumData = SumData Mod 256
        ReturnStr = ReturnStr & Right("00" & Trim(Hex(SumData)), 2)
        ReturnStr = ReturnStr + ControlChars.CrLf
        Return ReturnStr

    End Function
    ''' <summary>
    ''' 读电能
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadElecModAsc(ByVal Addr As Integer) As String
        ' Start 0012, count 000C, same framing and checksum window.
        Dim ReturnStr As String
        Dim SumData As Double

        '     L W addr     3	  0	            12	      0	            0C	  lrc       0D  
        'DLT6      :     4C 57 ADDR(4)	0300	  12(1)	   0000(2)	 000C(2)	XX 0D(2) ’
        'DLT645 lrc 需ascill转化为hex再累加
        SumData = 0
        ReturnStr = ":" & Right("0" & Hex(Addr), 2) & "030012000C"
        '小于128减48
        SumData = 0
        For i As Integer = 2 To 13
            SumData = SumData + Asc(Mid(ReturnStr, i, 1))
        Next
        SumData = SumData Mod 256
        ReturnStr = ReturnStr & Right("00" & Trim(Hex(SumData)), 2)
        ReturnStr = ReturnStr + ControlChars.CrLf
        Return ReturnStr

    End Function
    ''' <summary>
    ''' Start 001F, count 0003. The checksum is appended without Trim, which changes nothing because
    ''' Hex never returns spaces.
    ''' </summary>
    Public Function ReadKGModAsc(ByVal Addr As Integer) As String
        Dim ReturnStr As String
        Dim SumData As Double


        '     L W addr     3	  0	            1F	      0	         03	  lrc       0D  
        'DLT6      :     4C 57 ADDR(4)	0300	  1F(1)	   0000(2)	 0003(2)	XX 0D(2) ’
        'DLT645 lrc 需ascill转化为hex再累加
        SumData = 0
        ReturnStr = ":" & Right("0" & Hex(Addr), 2) & "03001F0003"
        '小于128减48
        SumData = 0
        For i As Integer = 2 To 13
            SumData = SumData + Asc(Mid(ReturnStr, i, 1))
        Next
        SumData = SumData Mod 256
        ReturnStr = ReturnStr & Right("00" & Hex(SumData), 2) + ControlChars.CrLf
        Return ReturnStr

    End Function
    ''' <summary>
    ''' Builds exactly the same string as SearchCMDModAsc; the reply is told apart in DealData only
    ''' through LocalData.CommandName.
    ''' </summary>
    Public Function ReadUIModAsc(ByVal Addr As Integer) As String
        Dim ReturnStr As String
        Dim SumData As Double
        'DLT645 lrc 需ascill转化为hex再累加
        ReturnStr = ":" & Right("0" & Hex(Addr), 2) & "0300000002"
        '小于128减48
        SumData = 0
        For i As Integer = 2 To 13
            SumData = SumData + Asc(Mid(ReturnStr, i, 1))
        Next
        SumData = SumData Mod 256
        ReturnStr = ReturnStr & Right("00" & Trim(Hex(SumData)), 2)
        ReturnStr = ReturnStr + ControlChars.CrLf
        Return ReturnStr

    End Function

    ''' <summary>
    ''' 修改地址波特率
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="MV"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetParaModAsc(ByVal Addr As Integer, ByVal MV As ModuleValue) As String
        ' Appends the new address and the baud index plus 3 as two hex digits each, making 19
        ' characters, so the checksum loop runs to character 19. Example: Addr 1, MV.Addr 9,
        ' Btlindex "2" give ":01060000000102" followed by "09" and "05".
        Dim ReturnStr As String = ""
        Dim SumData As Double
        'DLT645 lrc 需ascill转化为hex再累加
        SumData = 0
        '3464T6   L W ADDr	  6	  0	  0	     1	 1	     AD1	   0xF6
        ReturnStr = ":" & Right("0" & Hex(Addr), 2) & "060000000102"


        ' Right keeps two digits of each value, so only addresses and baud sums from 0 to 255
        ' survive unchanged.
        ReturnStr = ReturnStr & Right("0" & Hex(Val(MV.Addr)), 2) & Right("00" & Hex(MV.Btlindex + 3), 2)

        '小于128减48
        SumData = 0
        For i As Integer = 2 To 19
            SumData = SumData + Asc(Mid(ReturnStr, i, 1))
        Next
        SumData = SumData Mod 256
        ReturnStr = ReturnStr & Right("00" & Trim(Hex(SumData)), 2)
        ReturnStr = ReturnStr + ControlChars.CrLf
        Return ReturnStr

    End Function


    ''' <summary>
    ''' Same 15-character head as SetParaModAsc but for register 0001, then Ubb and Ibb as two hex
    ''' digits each; the checksum again covers characters 2 to 19.
    ''' </summary>
    Public Function SetBBModAsc(ByVal Addr As Integer, ByVal MV As ModuleValue) As String
        Dim ReturnStr As String
        Dim SumData As Double

        '     L W addr 6	  0	           1	0           01	 02      B_ubb   B_ibb    lrc      0D
        'DLT6      :     4C 57 ADDR(4)	06	00(2)	   01	 02(1)    XX(1)    XX(1)    XX 0D(2) ’

        'DLT645 lrc 需ascill转化为hex再累加
        SumData = 0
        ReturnStr = ":" & Right("0" & Hex(Addr), 2) & "060001000102"
        ReturnStr = ReturnStr & Right("00" & Hex(MV.Ubb), 2) & Right("00" & Hex(MV.Ibb), 2)

        '小于128减48
        SumData = 0
        For i As Integer = 2 To 19
            SumData = SumData + Asc(Mid(ReturnStr, i, 1))
        Next
        SumData = SumData Mod 256
        ReturnStr = ReturnStr & Right("00" & Trim(Hex(SumData)), 2)
        ReturnStr = ReturnStr + ControlChars.CrLf
        Return ReturnStr

    End Function
    ''' <summary>
    ''' The head ":", address and "100000000C18" is 15 characters; each of the four counters adds
    ''' its Qhex text, scaled by the same factor as the binary ClearElec, so 1 with U0 250, I0 5 and
    ''' both ratios 1 gives 9,600,000.
    ''' </summary>
    Public Function ClearElecModAsc(ByVal Addr As Integer, ByVal mv As ModuleValue) As String
        Dim ReturnStr As String
        Dim SumData As Double
        Dim ReadData(3) As Double
        Dim ReadStr As String
        Dim ElecStr As Double
        'dlt645 :	帧起始符	地址域	保留	        帧起始符	控制码	数据域长度	数据域（N位)	       校验和（lrc）	结束符
        '         ASCII	    Addr	ASCII码 3B    ASCII码	ASCII码	        ASCII码	    数据域 00 00 Cx
        'DLT6      :     4C 57 ADDR(4)3b    0001(4)	         100e	        D1120000x2(2)	Cx(2)	   0D(2) ’

        ReadData(0) = mv.SetElecArr(0) '0001
        ReadData(1) = mv.SetElecArr(1) '0001
        ReadData(2) = mv.SetElecArr(2) '0001
        ReadData(3) = mv.SetElecArr(3) '0001
        ReturnStr = ":" & Right("0" & Hex(Addr), 2) & "100000000C18"
        For i As Integer = 0 To 3
            ElecStr = ReadData(i)
            ' 3600 × 3000 × 10000 / 9 = 12,000,000,000; divided by 250 × 5 × 1 × 1 this gives
            ' 9,600,000, the same counter that ClearElecHex and ClearElecAsc produce for the same
            ' input.
            ElecStr = Math.Round(ElecStr * 3600 * 3000 * 10000 / 9 / mv.U0 / mv.I0 / mv.Ubb / mv.Ibb)
            ReadStr = LocalData.Qhex(ElecStr)
            ReturnStr = ReturnStr & ReadStr

        Next

        '小于128减48
        SumData = 0
        ' The window from 2 to 63 requires each Qhex result to be exactly 12 characters, since 15
        ' + 4 × 12 = 63; the checksum is then appended as two hex digits with CR LF.
        For i As Integer = 2 To 63
            SumData = SumData + Asc(Mid(ReturnStr, i, 1))
        Next
        SumData = SumData Mod 256
        ReturnStr = ReturnStr & Right("00" & Trim(Hex(SumData)), 2)
        ReturnStr = ReturnStr + ControlChars.CrLf
        Return ReturnStr

    End Function
    ''' <summary>
    ''' ASCII form of the alarm write: a 15-character head, the alarm number as four hex digits,
    ''' then the upper and lower raw limits as four hex digits each, a checksum over characters 2 to
    ''' 27 and CR LF. Scaling and range checks are the same as in SetAlarmasc, and it likewise
    ''' returns Nothing when a check fails.
    ''' </summary>
    Function SetAlarmModAsc(ByVal Addr As Integer, ByVal Mv As ModuleValue) As String
        Dim Stra As String = ""
        Dim HexValue As Double = 1
        Dim HexDate1 As String
        Dim AlarmU, AlarmD As Double
        Dim AlarmUstr, AlarmDstr As String
        Dim SumData, i As Integer
        '%addraddr变化量档号2bytes变化量上限4bytes变化量下限4bytes00\r
        'ushort aAlarmData,aAlarmUp,aAlarmLow;//数据报警字，数据报警上限，数据报警下限
        'uchar aAlarmValue;//数据报警结构，按bit表示，bit0- bit7分别表示
        'Ua,Ia,Uc,Ic,Pa,W,Pc,P,Q,正有，反有，正无，反无
        '设置变化量和上下限，并使能
        'bit5~bit0 选择报警电量种类
        'bit8~bit15=0x19，使能报警；=0x00，不使能报警.
        'U0，上限电压；I0，上限电流
        '档位：
        '0：
        '1：15BB/U0,15BB/I0
        Stra = ":" & Right("0" & Hex(Addr), 2) & "10000C000306"
        '00 03 06 00 00
        HexDate1 = Right("0000" & Hex(Mv.AlarmPara), 4)

        '非谐波报警需乘变量系数
        '这里的处理需重新计算是因为软件里设置的是报警上限的字节数*变量系数，仅是为了界面的友好性，
        '此处实际传出的是标准数值
        Select Case Mv.AlarmPara

            Case "1", "3", "5", "14"
                HexValue = HexValue / (Mv.U0 * Mv.Ubb) * 10000
            Case "2", "4", "6", "15"
                HexValue = HexValue / (Mv.I0 * Mv.Ibb) * 10000
            Case "7", "8"
                HexValue = HexValue / (3 * Mv.U0 * Mv.Ubb * Mv.I0 * Mv.Ibb) * 10000
            Case "0"
                HexValue = HexValue
            Case "9"
                HexValue = HexValue * 10000
            Case "13"
                HexValue = HexValue * 100
            Case "10", "11", "12", "16"
                HexValue = HexValue / (Mv.U0 * Mv.Ubb * Mv.I0 * Mv.Ibb) * 10000

        End Select


        AlarmU = (CDbl(Mv.AlarmUP) * HexValue)
        AlarmD = (CDbl(Mv.AlarmDown) * HexValue)
        If Mv.AlarmPara = 9 Then
            If (AlarmU > 10000) Or (AlarmD < 0) Or (AlarmD > AlarmU) Then
                Exit Function
            End If

        End If
        If Mv.AlarmPara = 13 Then
            If (AlarmU > 10000) Or (AlarmD < 0) Or (AlarmD > AlarmU) Then

                Exit Function
            End If

        End If
        If (Mv.AlarmPara <> 9) And (Mv.AlarmPara <> 13) Then
            If (AlarmU > 32767) Or (AlarmD < 0) Or (AlarmD > AlarmU) Then

                Exit Function
            End If

        End If

        AlarmUstr = Hex(AlarmU)
        AlarmUstr = Right("0000" & AlarmUstr, 4)
        AlarmDstr = Hex(AlarmD)
        AlarmDstr = Right("0000" & AlarmDstr, 4)
        '
        Stra = Stra & HexDate1 & AlarmUstr & AlarmDstr
        SumData = 0
        ' 27 = 15 head characters + 4 + 4 + 4; the limit fields can never be longer because Right
        ' cuts each to four digits.
        For i = 2 To 27
            SumData = SumData + Asc(Mid(Stra, i, 1))
        Next
        SumData = SumData Mod 256
        Stra = Stra & Right("00" & Trim(Hex(SumData)), 2) + ControlChars.CrLf

        Return Stra
    End Function
    ''' <summary>
    ''' Writes register 0002 with "0001" when KGOut is 1 and "0000" when it is 0. Unlike SetKGasc
    ''' and SetKGHex, TDindex plays no part here.
    ''' </summary>
    Public Function SetKGModAsc(ByVal Addr As Integer, ByVal MV As ModuleValue) As String
        Dim ReturnStr As String
        Dim SumData As Integer
        Dim KG As String
        Dim temp As Double = 1
        'dlt645 :	帧起始符	地址域	保留	        帧起始符	控制码	数据域长度	数据域（N位)	       校验和（lrc）	结束符
        '         ASCII	    Addr	ASCII码 3B    ASCII码	ASCII码	        ASCII码	    数据域 00 02 0001 Cx
        'DLT6      :     4C 57 ADDR(4)3b    0001(4)	         06	        0002(4)        01	 B_ubb   B_ibb    lrc      0D  ’
        ReturnStr = ":" & Right("0" & Hex(Addr), 2) & "060002000102"

        If MV.KGOut = 1 Then
            KG = "0001"
        ElseIf MV.KGOut = 0 Then
            KG = "0000"

        End If
        ReturnStr = ReturnStr & KG

        SumData = 0
        For i As Integer = 2 To 19
            SumData = SumData + Asc(Mid(ReturnStr, i, 1))
        Next
        SumData = SumData Mod 256
        ReturnStr = ReturnStr & Right("00" & Trim(Hex(SumData)), 2) + ControlChars.CrLf

        Return ReturnStr

    End Function


    '''''''''''''''''''''''''''''''''''''''''''''''''modbusRTU协议
    Public Function SearchCmdModBus(ByVal Addr As Integer) As Byte()
        ' Binary frame of address, function 3, start 0000 and count 0002, closed by two bytes from
        ' LocalData.CRC computed over those six bytes only. The CRC is printed as four hex digits;
        ' vc1 is its high byte and vc2 its low byte, and the low byte is appended first.
        Dim ReturnStr As String
        Dim CrcData As Long
        Dim HexArr(5) As Byte
        Dim vc1, vc2 As Byte

        '09 03 00 00 00 02 vc1 vc2
        HexArr(0) = Addr
        HexArr(1) = &H3
        HexArr(2) = &H0
        HexArr(3) = &H0
        HexArr(4) = &H0
        HexArr(5) = &H2
        '

        CrcData = LocalData.CRC(HexArr)
        ReturnStr = Right("0000" & Hex(CrcData), 4)
        vc1 = Val("&H" & ReturnStr.Substring(0, 2))
        vc2 = Val("&H" & ReturnStr.Substring(2, 2))

        ' ReDim Preserve keeps bytes 0 to 5 and adds two slots, so the CRC computed just before
        ' covers only the six payload bytes.
        ReDim Preserve HexArr(7)

        HexArr(6) = vc2
        HexArr(7) = vc1

        Return HexArr

    End Function


    ''' <summary>
    ''' Same layout as SearchCmdModBus with start 0002 and count 9; its reply is the nine-register
    ''' case in DealData.
    ''' </summary>
    Public Function ReadData(ByVal Addr As Integer) As Byte()
        Dim ReturnStr As String
        Dim CrcData As Long
        Dim HexArr(5) As Byte
        Dim vc1, vc2 As Byte

        '09 03 00 02 00 09 vc1 vc2
        HexArr(0) = Addr
        HexArr(1) = &H3
        HexArr(2) = &H0
        HexArr(3) = &H2
        HexArr(4) = &H0
        HexArr(5) = &H9
        '

        CrcData = LocalData.CRC(HexArr)
        ReturnStr = Right("0000" & Hex(CrcData), 4)
        vc1 = Val("&H" & ReturnStr.Substring(0, 2))
        vc2 = Val("&H" & ReturnStr.Substring(2, 2))

        ReDim Preserve HexArr(7)

        HexArr(6) = vc2
        HexArr(7) = vc1

        Return HexArr
    End Function

    ''' <summary>
    ''' Start 000B, count 7; its reply is the seven-register case in DealData.
    ''' </summary>
    Public Function ReadData1(ByVal Addr As Integer) As Byte()

        Dim ReturnStr As String
        Dim CrcData As Long
        Dim HexArr(5) As Byte
        Dim vc1, vc2 As Byte

        '09 03 00 0B 00 07 vc1 vc2
        HexArr(0) = Addr
        HexArr(1) = &H3
        HexArr(2) = &H0
        HexArr(3) = &HB
        HexArr(4) = &H0
        HexArr(5) = &H7
        '

        CrcData = LocalData.CRC(HexArr)
        ReturnStr = Right("0000" & Hex(CrcData), 4)
        vc1 = Val("&H" & ReturnStr.Substring(0, 2))
        vc2 = Val("&H" & ReturnStr.Substring(2, 2))

        ReDim Preserve HexArr(7)

        HexArr(6) = vc2
        HexArr(7) = vc1

        Return HexArr

    End Function

    ''' <summary>
    ''' Start 0012, count 12; its reply is the twelve-register energy case in DealData.
    ''' </summary>
    Public Function ReadElec(ByVal Addr As Integer) As Byte()
        Dim ReturnStr As String
        Dim CrcData As Long
        Dim HexArr(5) As Byte
        Dim vc1, vc2 As Byte

        '09 03 00 12 00 0C vc1 vc2
        HexArr(0) = Addr
        HexArr(1) = &H3
        HexArr(2) = &H0
        HexArr(3) = &H12
        HexArr(4) = &H0
        HexArr(5) = &HC
        '

        CrcData = LocalData.CRC(HexArr)
        ReturnStr = Right("0000" & Hex(CrcData), 4)
        vc1 = Val("&H" & ReturnStr.Substring(0, 2))
        vc2 = Val("&H" & ReturnStr.Substring(2, 2))

        ReDim Preserve HexArr(7)

        HexArr(6) = vc2
        HexArr(7) = vc1

        Return HexArr
    End Function

    ''' <summary>
    ''' Start 001E, count 1, same CRC handling as the other reads.
    ''' </summary>
    Public Function ReadS(ByVal Addr As Integer) As Byte()
        Dim ReturnStr As String
        Dim CrcData As Long
        Dim HexArr(5) As Byte
        Dim vc1, vc2 As Byte

        '09 03 00 1E 00 01 vc1 vc2
        HexArr(0) = Addr
        HexArr(1) = &H3
        HexArr(2) = &H0
        HexArr(3) = &H1E
        HexArr(4) = &H0
        HexArr(5) = &H1
        '

        CrcData = LocalData.CRC(HexArr)
        ReturnStr = Right("0000" & Hex(CrcData), 4)
        vc1 = Val("&H" & ReturnStr.Substring(0, 2))
        vc2 = Val("&H" & ReturnStr.Substring(2, 2))

        ReDim Preserve HexArr(7)

        HexArr(6) = vc2
        HexArr(7) = vc1

        Return HexArr
    End Function

    ''' <summary>
    ''' Start 001F, count 3; its reply is the three-register switch case in DealData.
    ''' </summary>
    Public Function ReadKG(ByVal Addr As Integer) As Byte()
        Dim ReturnStr As String
        Dim CrcData As Long
        Dim HexArr(5) As Byte
        Dim vc1, vc2 As Byte

        '09 03 00 1F 00 03 vc1 vc2
        HexArr(0) = Addr
        HexArr(1) = &H3
        HexArr(2) = &H0
        HexArr(3) = &H1F
        HexArr(4) = &H0
        HexArr(5) = &H3
        '

        CrcData = LocalData.CRC(HexArr)
        ReturnStr = Right("0000" & Hex(CrcData), 4)
        vc1 = Val("&H" & ReturnStr.Substring(0, 2))
        vc2 = Val("&H" & ReturnStr.Substring(2, 2))

        ReDim Preserve HexArr(7)

        HexArr(6) = vc2
        HexArr(7) = vc1

        Return HexArr

    End Function

    ''' <summary>
    ''' Nine bytes before the CRC: address, 06, register 0002, then 00 01 02 and the two-byte output
    ''' value. The CRC is split arithmetically here, vc2 = Int(CRC / 256) and vc1 = CRC Mod 256, and
    ''' vc1 is appended first, the same low-then-high order the read builders use.
    ''' </summary>
    Public Function SetKG(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim ReturnStr As String
        Dim HexArr(8) As Byte
        Dim CrcData As Long
        Dim vc1, vc2 As Byte

        '09 06 00 02 00 01 02 KG KG vc1 vc2
        HexArr(0) = Val(Addr)
        HexArr(1) = &H6
        HexArr(2) = &H0
        HexArr(3) = &H2
        HexArr(4) = &H0
        HexArr(5) = &H1
        HexArr(6) = &H2
        '0 0 0 1:开 05 FF 0 0 关 05 00 00
        If Mv.KGOut = 1 Then
            ReturnStr = "0001"
        ElseIf Mv.KGOut = 0 Then
            ReturnStr = "0000"
        End If

        ' The text "0001" splits into the decimal pairs 0 and 1, so KGOut "1" gives bytes 00 01
        ' and KGOut "0" gives 00 00.
        HexArr(7) = Val(Mid(ReturnStr, 1, 2))
        HexArr(8) = Val(Mid(ReturnStr, 3, 2))

        CrcData = LocalData.CRC(HexArr)

        ReDim Preserve HexArr(10)

        vc2 = Int(CrcData / 256)
        vc1 = CrcData Mod 256

        HexArr(9) = vc1
        HexArr(10) = vc2

        Return HexArr

    End Function

    ''' <summary>
    ''' Single-register write to 0000 whose two value bytes are the new address and the baud index
    ''' plus 3; Addr is the module the frame is sent to. Both values must fit in a byte.
    ''' </summary>
    Public Function SetPara(ByVal Addr As Integer, ByVal MV As ModuleValue) As Byte()
        Dim HexArr(5) As Byte
        Dim CrcData As Long
        Dim vc1, vc2 As Byte

        '09 06 00 00 addr btl vc1 vc2
        HexArr(0) = Addr
        HexArr(1) = &H6
        '0x00 0x00：  7A 7b 7c都清零，表示恢复出厂设置
        '可以设置设备的地址（软件里的地址范围0-255）和波特率（0-4  数字对应波特率：0 表示300 1 表示1200 2 表示 2400 3 表示 4800 4 表示 9600）7B=0,300,7B=1,1200;7b=2;2400;7B=3,4800,7B=4,9600
        Dim ReturnStr As String = "0000"
        ' The register number comes from the text "0000" through Val with "&H" and a trailing "&",
        ' giving 0 for both bytes; editing that text changes the register written.
        HexArr(2) = Val("&H" & Left(ReturnStr, 2) & "&")
        HexArr(3) = Val("&H" & Right(ReturnStr, 2) & "&")

        HexArr(4) = MV.Addr
        HexArr(5) = MV.Btlindex + 3


        CrcData = LocalData.CRC(HexArr)

        ReDim Preserve HexArr(7)

        vc2 = Int(CrcData / 256)
        vc1 = CrcData Mod 256

        HexArr(6) = vc1
        HexArr(7) = vc2


        Return HexArr

    End Function

    ''' <summary>
    ''' Register 0001 from the text "0001", then 00 01 02 and one byte each for Ubb and Ibb; ratios
    ''' above 255 overflow the Byte assignment.
    ''' </summary>
    Public Function SetBB(ByVal Addr As Integer, ByVal MV As ModuleValue) As Byte()
        Dim HexArr(8) As Byte
        Dim CrcData As Long
        Dim vc1, vc2 As Byte

        '09 06 00 01 00 01 02 ubb ibb vc1 vc2
        HexArr(0) = Addr
        HexArr(1) = &H6
        '0x00 0x01：  7C 清零,除了7C都修改 
        Dim Returnstr As String = "0001"
        HexArr(2) = Val("&H" & Left(Returnstr, 2) & "&")
        HexArr(3) = Val("&H" & Right(Returnstr, 2) & "&")

        HexArr(4) = 0
        HexArr(5) = 1
        HexArr(6) = &H2
        HexArr(7) = MV.Ubb 'Ubb,
        HexArr(8) = MV.Ibb 'Ibb,


        CrcData = LocalData.CRC(HexArr)

        ReDim Preserve HexArr(10)

        vc2 = Int(CrcData / 256)
        vc1 = CrcData Mod 256

        HexArr(9) = vc1
        HexArr(10) = vc2

        Return HexArr
    End Function
    ''' <summary>
    ''' 31 bytes go into the CRC: address, 0x10, start 0000, count 000C, byte count 0x18, then four
    ''' six-byte counters. The CRC bytes follow low first at positions 31 and 32.
    ''' </summary>
    Public Function ClearElec(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim Returnstr As String = ""
        Dim HexArr(30) As Byte
        Dim CrcData As Long
        Dim vc1, vc2 As Byte
        Dim ReadData(3) As Double
        Dim ReadStr As String
        Dim ElecStr As Double

        '09 10 00 00 00 0C AA	   A1…	5C E0 9D BA	   A12 A11 A10 A9 A8 A7 A6 A5 A4 A3 A2 A1	AH4 AH3 AH2 AH1 AL4 AL3 AL2 AL1	AAH4 AAH3 AAH2 AAH1 AAL4 AAL3 AAL2 AAL1	BH4 BH3 BH2 BH1 BL4 BL3 BL2 BL1	BBH4 BBH3 BBH2 BBH1 BBL4 BBL3 BBL2 BBL1	CH4 CH3 CH2 CH1 CL4 CL3 CL2 CL1	CCH4 CCH3 CCH2 CCH1 CCL4 CCL3 CCL2 CCL1

        '清零电能，前面命令发 0C（前面是长度）+ABCD功率+12个能量，=24个hex字节数（目前下位机默认全部清零）
        HexArr(0) = Addr
        HexArr(1) = &H10
        HexArr(2) = &H0
        HexArr(3) = &H0
        HexArr(4) = &H0
        HexArr(5) = &HC
        HexArr(6) = &H18

        ReadData(0) = mv.SetElecArr(0) '0001
        ReadData(1) = mv.SetElecArr(1) '0001
        ReadData(2) = mv.SetElecArr(2) '0001
        ReadData(3) = mv.SetElecArr(3) '0001

        For i As Integer = 0 To 3
            ElecStr = ReadData(i)

            ElecStr = Math.Round(ElecStr * 3600 * 3000 * 10000 / 9 / mv.U0 / mv.I0 / mv.Ubb / mv.Ibb)
            ReadStr = LocalData.Qhex(ElecStr)
            For j As Integer = 0 To 5
                ' j + (i + 1) × 6 + 1 places counter 0 at bytes 7 to 12, counter 1 at 13 to 18,
                ' counter 2 at 19 to 24 and counter 3 at 25 to 30, filling the 31-byte array
                ' exactly; each Qhex pair becomes a byte through the "&H" conversion.
                HexArr(j + (i + 1) * 6 + 1) = "&H" + Mid(ReadStr, j * 2 + 1, 2)
            Next
        Next

        CrcData = LocalData.CRC(HexArr)

        ReDim Preserve HexArr(32)

        vc2 = Int(CrcData / 256)
        vc1 = CrcData Mod 256

        HexArr(31) = vc1
        HexArr(32) = vc2

        Return HexArr
    End Function

    ''' <summary>
    ''' Write of three registers from 000C: byte 8 is the alarm number, bytes 9 and 10 the upper and
    ''' 11 and 12 the lower raw limit, high byte first, then the CRC low byte first. Scaling and
    ''' range checks match SetAlarmasc; on failure it returns Nothing.
    ''' </summary>
    Public Function SetAlarm(ByVal Addr As Integer, ByVal MV As ModuleValue) As Byte()

        Dim HexArr(12) As Byte
        Dim CrcData As Long
        Dim vc1, vc2 As Byte

        '09 10 00 0C 00 03 06 00 档号 上限(2) 下限(2) vc1 vc2
        HexArr(0) = Val(Addr)
        HexArr(1) = &H10
        HexArr(2) = &H0
        '报警档号
        HexArr(3) = &HC
        HexArr(4) = &H0
        HexArr(5) = &H3 '字节数
        HexArr(6) = &H6
        HexArr(7) = &H0
        ' Val of the AlarmPara text; a result above 255 overflows the byte.
        HexArr(8) = Val(MV.AlarmPara)


        '这里的处理需重新计算是因为软件里设置的是报警上限的字节数*变量系数，仅是为了界面的友好性，
        '此处实际传出的是标准数值

        Dim HexValue As Double = 1
        Select Case MV.AlarmPara

            Case "1", "3", "5", "14"
                HexValue = HexValue / (MV.U0 * MV.Ubb) * 10000
            Case "2", "4", "6", "15"
                HexValue = HexValue / (MV.I0 * MV.Ibb) * 10000
            Case "7", "8"
                HexValue = HexValue / (3 * MV.U0 * MV.Ubb * MV.I0 * MV.Ibb) * 10000
            Case "0"
                HexValue = HexValue
            Case "9"
                HexValue = HexValue * 10000
            Case "13"
                HexValue = HexValue * 100
            Case "10", "11", "12", "16"
                HexValue = HexValue / (MV.U0 * MV.Ubb * MV.I0 * MV.Ibb) * 10000

        End Select

        Dim AlarmU, AlarmD As Double
        AlarmU = (CDbl(MV.AlarmUP) * HexValue)
        AlarmD = (CDbl(MV.AlarmDown) * HexValue)
        If MV.AlarmPara = 9 Then
            If (AlarmU > 10000) Or (AlarmD < 0) Or (AlarmD > AlarmU) Then
                Exit Function
            End If

        End If
        If MV.AlarmPara = 13 Then
            If (AlarmU > 10000) Or (AlarmD < 0) Or (AlarmD > AlarmU) Then

                Exit Function
            End If

        End If
        If (MV.AlarmPara <> 9) And (MV.AlarmPara <> 13) Then
            If (AlarmU > 32767) Or (AlarmD < 0) Or (AlarmD > AlarmU) Then

                Exit Function
            End If

        End If

        Dim AlarmUstr, AlarmDstr As String
        AlarmUstr = Hex(AlarmU)
        AlarmUstr = Right("0000" & AlarmUstr, 4)
        HexArr(9) = Val("&H" + Mid(AlarmUstr, 1, 2))
        HexArr(10) = Val("&H" + Mid(AlarmUstr, 3, 2))
        AlarmDstr = Hex(AlarmD)
        AlarmDstr = Right("0000" & AlarmDstr, 4)
        HexArr(11) = Val("&H" + Mid(AlarmDstr, 1, 2))
        HexArr(12) = Val("&H" + Mid(AlarmDstr, 3, 2))

        CrcData = LocalData.CRC(HexArr)

        ReDim Preserve HexArr(14)

        vc2 = Int(CrcData / 256)
        vc1 = CrcData Mod 256

        HexArr(13) = vc1
        HexArr(14) = vc2

        Return HexArr

    End Function


    ''' <summary>
    ''' Reads register 0022 with count 1. DealData treats a one-register reply as this setting only
    ''' while LocalData.CommandName is "无功算法"; otherwise the same reply is read as apparent power.
    ''' </summary>
    Public Function ReadWGCompute(ByVal Addr As Integer) As Byte()
        Dim ReturnStr As String
        Dim HexArr(5) As Byte
        Dim CrcData As Long
        Dim vc1, vc2 As Byte

        '09 03 00 22 00 01 vc1 vc2
        HexArr(0) = Addr
        HexArr(1) = &H3
        HexArr(2) = &H0
        HexArr(3) = &H22
        HexArr(4) = &H0
        HexArr(5) = &H1
        '

        CrcData = LocalData.CRC(HexArr)
        ReturnStr = Right("0000" & Hex(CrcData), 4)
        vc1 = Val("&H" & ReturnStr.Substring(0, 2))
        vc2 = Val("&H" & ReturnStr.Substring(2, 2))

        ReDim Preserve HexArr(7)

        HexArr(6) = vc2
        HexArr(7) = vc1

        Return HexArr

    End Function

    ''' <summary>
    ''' Writes 0 or 1 from mv.WGCompute as the low byte of register 0003, using the same 00 01 02
    ''' layout and CRC order as SetKG.
    ''' </summary>
    Public Function SetWGCompute(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim HexArr(8) As Byte
        Dim CrcData As Long
        Dim vc1, vc2 As Byte

        '09 06 00 03 00 01 02 00 WG vc1 vc2
        HexArr(0) = Val(Addr)
        HexArr(1) = &H6
        HexArr(2) = &H0
        HexArr(3) = &H3
        HexArr(4) = &H0
        HexArr(5) = &H1
        HexArr(6) = &H2
        HexArr(7) = &H0
        If mv.WGCompute = False Then
            HexArr(8) = &H0
        Else
            HexArr(8) = &H1
        End If

        CrcData = LocalData.CRC(HexArr)

        ReDim Preserve HexArr(10)

        vc2 = Int(CrcData / 256)
        vc1 = CrcData Mod 256

        HexArr(9) = vc1
        HexArr(10) = vc2

        Return HexArr
    End Function

    ''' <summary>
    ''' Parses a binary reply. Frames starting 6C 63 are checked with an additive checksum and
    ''' dispatched on their length; other frames that pass LocalData.JudgeCheck are dispatched on
    ''' the function byte and length. Returns Nothing for a bad checksum, an unhandled function or a
    ''' frame accepted by neither test; otherwise a new ModuleValue whose DataType stays 0 if no
    ''' case matched. U0, I0, Ubb and Ibb are the scale values used for readings.
    ''' </summary>
    Public Function DealData(ByVal Data() As Byte, ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        Dim mv As New ModuleValue
        Dim strA As String = ""
        '数据返回值Hash 表
        Dim ValueHsh As New Dictionary(Of String, String)
        Dim tempFloat As Double
        Dim value As Double = 1
        Dim newvalue As Double = 0
        Dim tempValue As Double
        Dim sign As Double
        Dim tempLong As Long
        Dim Arr1 As New ArrayList
        Dim CheckSum As Double
        Dim StartIndex As Double

        'GB707-92协议判断
        CheckSum = 0
        StartIndex = -1
        value = 1

        ' And evaluates both sides, so Data must hold at least two bytes or this test throws
        ' before any other check.
        If Data(0) = &H6C And Data(1) = &H63 Then

            '判断校验和是否正确
            For i As Integer = 2 To UBound(Data) - 2
                CheckSum += Data(i)
            Next
            CheckSum = CheckSum Mod 256
            If Data(UBound(Data) - 1) <> CheckSum Then
                Return Nothing
            End If
            ' Length minus 6 picks the reply layout; 5, 0 and 1 are each shared by several
            ' replies, so LocalData.CommandName decides among them and is cleared where the branch
            ' does so.
            Select Case Data.Length - 6

                Case 5
                    If LocalData.CommandName = "读量程" Then
                        LocalData.CommandName = ""
                        mv.DataType = CommandType.ReadUI
                        ' Range reply: U0 is stored as twice its byte, so 125 becomes 250; the
                        ' ratios are stored as sent.
                        mv.U0 = 2 * Data(5)
                        mv.I0 = Data(6)
                        mv.Ubb = Data(7)
                        mv.Ibb = Data(8)
                    ElseIf LocalData.CommandName = "读开关" Then
                        LocalData.CommandName = ""
                        mv.DataType = CommandType.ReadKG
                        Dim tempstr1 As String
                        Dim tempstr2 As String
                        ' StartIndex is -1 here, so the switch byte is Data(4), the alarm number
                        ' Data(5) and the limits Data(6) to Data(9), one byte earlier than in the
                        ' seven-byte layout. The high hex digit's ZHuanHuan text supplies KGIn0
                        ' (character 4) and KGIn1 (character 3); the low digit's supplies KGOut.
                        tempstr1 = Right("0" & Hex(Data(StartIndex + 5)), 2)
                        tempstr2 = Mid(tempstr1, 1, 1)
                        strA = Mid(tempstr1, 2, 1)

                        tempstr2 = LocalData.ZHuanHuan(tempstr2)
                        strA = LocalData.ZHuanHuan(strA)

                        mv.KGIn0 = Mid(tempstr2, 4, 1)
                        mv.KGIn1 = Mid(tempstr2, 3, 1)

                        mv.KGOut = Mid(strA, 4, 1)

                        tempLong = Data(6 + StartIndex)
                        mv.AlarmPara = Trim(Str(tempLong))

                        '这里的处理需重新计算是因为软件里设置的是报警上限的字节数*变量系数，仅是为了界面的友好性，
                        '此处实际传出的是标准数值
                        Dim HexValue As Double = 1

                        ' Inverse of the encoder factors: alarm number 1 with U0 250 and Ubb 1
                        ' gives 250 / 10000 = 0.025, so a raw 12000 comes back as 300. Numbers not
                        ' listed keep factor 1.
                        Select Case tempLong
                            Case 1, 3, 5, 14
                                HexValue = HexValue * (U0 * Ubb) / &H2710
                            Case 2, 4, 6, 15
                                HexValue = HexValue * (I0 * Ibb) / &H2710
                            Case 7, 8
                                HexValue = HexValue * (3 * U0 * I0 * Ubb * Ibb) / &H2710
                            Case 0
                                HexValue = HexValue
                            Case 9
                                HexValue = HexValue / &H2710
                            Case 13
                                HexValue = HexValue / 100
                            Case 10, 11, 12, 16
                                HexValue = HexValue * (U0 * I0 * Ubb * Ibb) / &H2710
                        End Select

                        value = 1
                        ' Limits are unsigned big-endian 16-bit values: bytes 0x2E and 0xE0 give
                        ' 46 × 256 + 224 = 12000 before the factor is applied.
                        mv.AlarmUP = CStr((value * Data(7 + StartIndex) * &H100 + Data(8 + StartIndex)) * HexValue)
                        mv.AlarmDown = CStr((value * Data(9 + StartIndex) * &H100 + Data(10 + StartIndex)) * HexValue)
                    Else
                        ' Any other pending command makes a five-byte payload a search result,
                        ' with the address from Data(2).
                        LocalData.CommandName = ""
                        mv.DataType = CommandType.SearchData
                        mv.Addr = Data(2)
                        mv.ModType = "IXTETOR9033F"
                    End If

                Case 19


                    '把读到的数据放到相应频道管理组件中
                    mv.DataType = CommandType.ReadData
                    mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                    '注意，二位数据的值都是16进制的，需转化为10进制

                    '电压
                    tempFloat = CDbl(Format((value * Data(5) * &H100 + Data(6)) / &H2710 * U0 * Ubb, "0.0000"))
                    strA = Format(tempFloat, "0.000") & ",V" & "," & mv.GatherTime
                    ValueHsh.Add("A相电压", strA)

                    '电流
                    tempFloat = CDbl(Format((value * Data(7) * &H100 + Data(8)) / &H2710 * I0 * Ibb, "0.0000"))
                    strA = Format(tempFloat, "0.000") & ",A" & "," & mv.GatherTime
                    ValueHsh.Add("A相电流", strA)

                    '电压
                    tempFloat = CDbl(Format((value * Data(9) * &H100 + Data(10)) / &H2710 * U0 * Ubb, "0.0000"))
                    strA = Format(tempFloat, "0.000") & ",V" & "," & mv.GatherTime
                    ValueHsh.Add("B相电压", strA)

                    '电流
                    tempFloat = CDbl(Format((value * Data(11) * &H100 + Data(12)) / &H2710 * I0 * Ibb, "0.0000"))
                    strA = Format(tempFloat, "0.000") & ",A" & "," & mv.GatherTime
                    ValueHsh.Add("B相电流", strA)

                    '电压
                    tempFloat = CDbl(Format((value * Data(13) * &H100 + Data(14)) / &H2710 * U0 * Ubb, "0.0000"))
                    strA = Format(tempFloat, "0.000") & ",V" & "," & mv.GatherTime
                    ValueHsh.Add("C相电压", strA)

                    '电流
                    tempFloat = CDbl(Format((value * Data(15) * &H100 + Data(16)) / &H2710 * I0 * Ibb, "0.0000"))
                    strA = Format(tempFloat, "0.000") & ",A" & "," & mv.GatherTime
                    ValueHsh.Add("C相电流", strA)

                    '有功功率'
                    sign = 1
                    ' A first byte above 127 marks a negative value: bit 7 is cleared and the
                    ' other 15 bits are the magnitude. The array is shared with the caller, so the
                    ' cleared byte is visible there. Power uses 3 × U0 × Ubb × I0 × Ibb, so raw
                    ' 10000 with 250, 5 and both ratios 1 gives 3750.
                    If Data(17) > 127 Then
                        sign = -1
                        Data(17) = Data(17) And &H7F
                    End If

                    tempFloat = CDbl(Format((sign * value * Data(17) * &H100 + Data(18)) / &H2710 * U0 * Ubb * I0 * Ibb * 3, "0.0000"))

                    '保存作为后面的视在功率的计算
                    newvalue = tempFloat
                    strA = Format(tempFloat, "0.000") & ",W" & "," & mv.GatherTime
                    ValueHsh.Add("有功功率", strA)

                    '无功功率'
                    sign = 1
                    If Data(19) > 127 Then
                        sign = -1
                        Data(19) = Data(19) And &H7F
                    End If
                    tempFloat = CDbl(Format((sign * value * Data(19) * &H100 + Data(20)) / &H2710 * U0 * Ubb * I0 * Ibb * 3, "0.0000"))
                    strA = Format(tempFloat, "0.000") & ",var" & "," & mv.GatherTime
                    ValueHsh.Add("无功功率", strA)


                    '视在
                    tempValue = Math.Sqrt(newvalue ^ 2 + tempFloat ^ 2)
                    strA = Format(tempValue, "0.0000") & ",VA" & "," & mv.GatherTime
                    ValueHsh.Add("视在功率", strA)

                    '功率因数
                    sign = 1
                    If Data(21) > 127 Then
                        sign = -1
                        Data(21) = Data(21) And &H7F
                    End If
                    ' Power factor is only divided by 10000, keeping its sign: raw 9000 gives 0.9.
                    tempFloat = CDbl(Format((sign * value * Data(21) * &H100 + Data(22)) / &H2710, "0.0000"))
                    strA = Format(tempFloat, "0.000") & ",," & mv.GatherTime
                    ValueHsh.Add("功率因数", strA)

                    mv.ValueHsh = ValueHsh
                Case 25
                    mv.DataType = CommandType.ReadElec
                    mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                    Dim dbArr(3) As Double
                    Dim tempByte1 As Single
                    Dim tempDouble As Double

                    ' Four six-byte big-endian counters start at Data(5), 6 bytes apart. Energy =
                    ' raw / 10000 × 9 × U0 × I0 × Ubb × Ibb / 3000 / 3600; raw 9,600,000 with 250,
                    ' 5 and both ratios 1 gives 960 × 11250 / 10,800,000 = 1, matching what
                    ' ClearElecHex sends for 1.
                    For i As Integer = 0 To 3

                        tempByte1 = Data(6 * i + 5)    '   kwh正有功
                        tempDouble = value * tempByte1 * &H10000000000
                        tempDouble += value * Data(6 * i + 6) * &H100000000
                        tempDouble += value * Data(6 * i + 7) * &H1000000
                        tempDouble += value * Data(6 * i + 8) * &H10000
                        tempDouble += value * Data(6 * i + 9) * &H100
                        tempDouble += value * Data(6 * i + 10)
                        tempDouble = tempDouble / &H2710 * 9 * U0 * I0 * Ubb * Ibb / 3000 / 3600

                        dbArr(i) = tempDouble


                    Next

                    newvalue = dbArr(0)
                    Arr1.Add(newvalue)
                    strA = Format(newvalue, "0.000") & ",kWh" & "," & mv.GatherTime
                    ValueHsh.Add("正向有功总电能", strA)

                    newvalue = dbArr(1)
                    Arr1.Add(newvalue)
                    strA = Format(newvalue, "0.000") & ",kWh" & "," & mv.GatherTime
                    ValueHsh.Add("反向有功总电能", strA)

                    newvalue = dbArr(2)
                    Arr1.Add(newvalue)
                    strA = Format(newvalue, "0.000") & ",kvarh" & "," & mv.GatherTime
                    ValueHsh.Add("正向无功总电能", strA)
                    newvalue = dbArr(3)
                    Arr1.Add(newvalue)
                    strA = Format(newvalue, "0.000") & ",kvarh" & "," & mv.GatherTime
                    ValueHsh.Add("反向无功总电能", strA)
                    mv.DnArr = Arr1
                    mv.ValueHsh = ValueHsh

                Case 15

                    '把读到的数据放到相应频道管理组件中
                    mv.DataType = CommandType.ReadData
                    mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                    '此处需要对 数据的读取格式进行处理，共需读取7个字节，ABC的有功 无功 频率
                    Dim dbArr(6) As Double
                    Dim tempByte1 As Single
                    Dim tmpV As Double

                    ' Seven signed 16-bit values from Data(5): six powers scaled by U0 × I0 × Ubb
                    ' × Ibb, without the factor 3 used for totals, and a seventh that is frequency
                    ' in hundredths, so 5000 gives 50. The sign bit is removed from a copy here,
                    ' leaving Data unchanged.
                    For i As Integer = 0 To 6
                        sign = 1
                        value = 1

                        tempByte1 = Data(2 * i + 5)
                        If tempByte1 >= &H80 Then
                            tempByte1 = tempByte1 And &H7F
                            sign = -1
                        End If
                        tmpV = value * tempByte1 * &H100 + Data(2 * i + 6)
                        If (i = 6) Then
                            tmpV = sign * tmpV / 100
                        Else
                            tmpV = sign * tmpV / &H2710 * U0 * I0 * Ibb * Ubb

                        End If

                        dbArr(i) = tmpV
                    Next

                    tempFloat = dbArr(0)
                    strA = Format(tempFloat, "0.000") & ",W" & "," & mv.GatherTime
                    ValueHsh.Add("A相有功功率", strA)

                    tempFloat = dbArr(1)
                    strA = Format(tempFloat, "0.000") & ",W" & "," & mv.GatherTime
                    ValueHsh.Add("B相有功功率", strA)

                    tempFloat = dbArr(2)
                    strA = Format(tempFloat, "0.000") & ",W" & "," & mv.GatherTime
                    ValueHsh.Add("C相有功功率", strA)

                    tempFloat = dbArr(3)
                    strA = Format(tempFloat, "0.000") & ",var" & "," & mv.GatherTime
                    ValueHsh.Add("A相无功功率", strA)

                    tempFloat = dbArr(4)
                    strA = Format(tempFloat, "0.000") & ",var" & "," & mv.GatherTime
                    ValueHsh.Add("B相无功功率", strA)

                    tempFloat = dbArr(5)
                    strA = Format(tempFloat, "0.000") & ",var" & "," & mv.GatherTime
                    ValueHsh.Add("C相无功功率", strA)

                    tempFloat = dbArr(6)
                    strA = Format(tempFloat, "0.000") & ",Hz" & "," & mv.GatherTime
                    ValueHsh.Add("频率", strA)

                    mv.ValueHsh = ValueHsh

                ' A frame with no payload is an acknowledgement; its DataType follows
                ' LocalData.CommandName, which this branch leaves as it is. A name that matches
                ' none of these leaves DataType 0.
                Case 0
                    If LocalData.CommandName = "设置开关" Then
                        mv.DataType = CommandType.SetKG
                    ElseIf LocalData.CommandName = "设置变比" Then

                        mv.DataType = CommandType.SetBB

                    ElseIf LocalData.CommandName = "设置地址波特率" Then

                        mv.DataType = CommandType.SetPara

                    ElseIf LocalData.CommandName = "清除电能" Then

                        mv.DataType = CommandType.ClearElec
                    ElseIf LocalData.CommandName = "设置报警" Then

                        mv.DataType = CommandType.SetAlarm


                    End If

                Case 1
                    ' Broadcast read reply: Data(2) is the address, Data(3) the baud byte stored
                    ' raw, and the two hex digits of Data(4) carry the verify and protocol
                    ' settings.
                    If LocalData.CommandName = "读广播" Then
                        mv.DataType = CommandType.ReadParaGB
                        LocalData.CommandName = ""
                        'bbbbbcbc：设备地址1Byte + 波特率1Byte + 校验位1Byte + 规约种类1Byte（保留）+ 终结符1Byte
                        'DL/T645-1997,f9 ca a5 4c 57 ff 01 00 ed
                        'DL/T645-2007: 3b 3e 3c 68 3c 3c 3c 3c 3c 3c 68 11 04 33 3b 34 36 C5 16
                        'GB/T29318-2012:	f9 ca a5 4c 57 ff 01 00 0d
                        mv.Addr = Data(2)
                        mv.Btlindex = Data(3)
                        mv.ModType = "IXTETOR9033F"

                        Dim tempstr1 As String
                        Dim tempstr2 As String
                        tempstr1 = Right("0" & Hex(Data(4)), 2)
                        tempstr2 = Mid(tempstr1, 1, 1)
                        tempstr2 = LocalData.ZHuanHuan(tempstr2)
                        tempstr2 = Mid(tempstr2, 1, 1)
                        ' The first character of ZHuanHuan for the high digit sets VerfyIndex to 0
                        ' or 1; any other character leaves it unset.
                        Select Case tempstr2
                            Case "0"
                                mv.VerfyIndex = 0
                            Case "1"
                                mv.VerfyIndex = 1

                        End Select
                        tempstr2 = Mid(tempstr1, 2, 1)
                        tempstr2 = LocalData.ZHuanHuan(tempstr2)
                        tempstr2 = Mid(tempstr2, 3, 2)
                        ' Characters 3 and 4 of ZHuanHuan for the low digit map "00", "01", "10"
                        ' and "11" to ProtocolIndex 0 to 3; any other text leaves the default 0.
                        Select Case tempstr2
                            Case "00"
                                mv.ProtocolIndex = 0
                            Case "01"
                                mv.ProtocolIndex = 1
                            Case "10"
                                mv.ProtocolIndex = 2
                            Case "11"
                                mv.ProtocolIndex = 3

                        End Select
                    ElseIf LocalData.CommandName = "读视在" Then
                        LocalData.CommandName = ""
                        mv.DataType = CommandType.ReadData
                        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' Here apparent power is the raw 16-bit value of Data(3) and Data(4), with
                        ' no full-scale factor applied.
                        newvalue = value * Data(3) * &H100 + Data(4)
                        strA = Format(newvalue, "0.000") & ",VA" & "," & mv.GatherTime
                        ValueHsh.Add("视在功率", strA)
                        mv.ValueHsh = ValueHsh

                    Else

                        ' Any other one-byte payload is taken as the answer to a broadcast
                        ' setting.
                        mv.DataType = CommandType.SetParaGB
                        LocalData.CommandName = ""

                    End If
                Case 4
                    ' Range reply without the name check used in the five-byte case; U0 is again
                    ' twice Data(5).
                    mv.DataType = CommandType.ReadUI
                    mv.U0 = 2 * Data(5)
                    mv.I0 = Data(6)
                    mv.Ubb = Data(7)
                    mv.Ibb = Data(8)

                Case 7
                    mv.DataType = CommandType.ReadKG
                    Dim tempstr1 As String
                    Dim tempstr2 As String
                    ' Same decoding as the "读开关" branch above, but at fixed positions: switch byte
                    ' Data(5), alarm number Data(6), limits Data(7) to Data(10).
                    ' LocalData.CommandName is not cleared here.
                    tempstr1 = Right("0" & Hex(Data(4 + 1)), 2)
                    tempstr2 = Mid(tempstr1, 1, 1)
                    strA = Mid(tempstr1, 2, 1)

                    tempstr2 = LocalData.ZHuanHuan(tempstr2)
                    strA = LocalData.ZHuanHuan(strA)

                    mv.KGIn0 = Mid(tempstr2, 4, 1)
                    mv.KGIn1 = Mid(tempstr2, 3, 1)

                    mv.KGOut = Mid(strA, 4, 1)

                    tempLong = Data(4 + 2)
                    mv.AlarmPara = Trim(Str(tempLong))

                    '这里的处理需重新计算是因为软件里设置的是报警上限的字节数*变量系数，仅是为了界面的友好性，
                    '此处实际传出的是标准数值
                    Dim HexValue As Double = 1

                    Select Case tempLong
                        Case 1, 3, 5, 14
                            HexValue = HexValue * (U0 * Ubb) / &H2710


                        Case 2, 4, 6, 15
                            HexValue = HexValue * (I0 * Ibb) / &H2710


                        Case 7, 8
                            HexValue = HexValue * (3 * U0 * Ubb * I0 * Ibb) / &H2710


                        Case 0
                            HexValue = HexValue

                        Case 9
                            HexValue = HexValue / &H2710
                        Case 13
                            HexValue = HexValue / 100
                        Case 10, 11, 12, 16
                            HexValue = HexValue * (U0 * Ubb * I0 * Ibb) / &H2710

                    End Select


                    value = 1
                    mv.AlarmUP = CStr((value * Data(5 + 2) * &H100 + Data(6 + 2)) * HexValue)
                    mv.AlarmDown = CStr((value * Data(7 + 2) * &H100 + Data(8 + 2)) * HexValue)

            End Select


        ElseIf LocalData.JudgeCheck(Data) = True Then

            ' For frames accepted by LocalData.JudgeCheck, Data(1) is the function byte: 3 for
            ' read replies, 0x10 and 6 for write acknowledgements.
            If Data(1) = &H3 Then

                ' Data starts at Data(3). Length − 7 is 0 for one register, 2 for two, 4 for
                ' three, 12 for seven, 16 for nine and 22 for twelve, the counts that ReadS or
                ' ReadWGCompute, SearchCmdModBus, ReadKG, ReadData1, ReadData and ReadElec
                ' request.
                Select Case Data.Length - 7

                    Case 0  'modbus 无功算法
                        If LocalData.CommandName = "无功算法" Then

                            LocalData.CommandName = ""
                            mv.DataType = CommandType.ReadComputeWG

                            ' Only the low byte Data(4) is read; values other than 0 or 1 leave
                            ' WGCompute False.
                            Select Case Data(4 + 0)

                                Case 0

                                    mv.WGCompute = False
                                Case 1


                                    mv.WGCompute = True


                            End Select

                        Else

                            mv.DataType = CommandType.ReadData
                            mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                            ' Without the "无功算法" name a one-register reply is apparent power: raw
                            ' / 10000 × 3 × U0 × Ubb × I0 × Ibb, so 10000 gives 3750 with 250, 5
                            ' and both ratios 1.
                            tempFloat = CDbl(Format((value * Data(3) * &H100 + Data(4)) / &H2710 * 3 * U0 * Ubb * I0 * Ibb, "0.0000"))
                            strA = Format(tempFloat, "0.000") & ",VA" & "," & mv.GatherTime
                            ValueHsh.Add("视在功率", strA)

                            mv.ValueHsh = ValueHsh

                        End If


                    Case 2
                        ' Two-register replies serve both the range read and the search; only the
                        ' name "读量程" tells them apart, and both branches fill the range fields
                        ' with U0 as twice Data(3).
                        If LocalData.CommandName = "读量程" Then
                            LocalData.CommandName = ""
                            mv.DataType = CommandType.ReadUI
                            mv.U0 = 2 * Data(3)
                            mv.I0 = Data(4)
                            mv.Ubb = Data(5)
                            mv.Ibb = Data(6)
                        Else
                            '读无功算法，有很多地方和老的协议搜索设备混淆，这里用字符串搜索命令规避混淆问题

                            LocalData.CommandName = ""
                            mv.DataType = CommandType.SearchData
                            mv.Addr = Data(0)
                            mv.U0 = 2 * Data(3)
                            mv.I0 = Data(4)
                            mv.Ubb = Data(5)
                            mv.Ibb = Data(6)


                            mv.ModType = "IXTETOR9033F"
                        End If

                    Case 16

                        mv.DataType = CommandType.ReadData
                        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                        '电压
                        tempFloat = CDbl(Format((value * Data(3) * &H100 + Data(4)) / &H2710 * U0 * Ubb, "0.0000"))
                        strA = Format(tempFloat, "0.000") & ",V" & "," & mv.GatherTime
                        ValueHsh.Add("A相电压", strA)

                        '电流
                        tempFloat = CDbl(Format((value * Data(5) * &H100 + Data(6)) / &H2710 * I0 * Ibb, "0.0000"))
                        strA = Format(tempFloat, "0.000") & ",A" & "," & mv.GatherTime
                        ValueHsh.Add("A相电流", strA)

                        '电压
                        tempFloat = CDbl(Format((value * Data(7) * &H100 + Data(8)) / &H2710 * U0 * Ubb, "0.0000"))
                        strA = Format(tempFloat, "0.000") & ",V" & "," & mv.GatherTime
                        ValueHsh.Add("B相电压", strA)

                        '电流
                        tempFloat = CDbl(Format((value * Data(9) * &H100 + Data(10)) / &H2710 * I0 * Ibb, "0.0000"))
                        strA = Format(tempFloat, "0.000") & ",A" & "," & mv.GatherTime
                        ValueHsh.Add("B相电流", strA)


                        '电压
                        tempFloat = CDbl(Format((value * Data(11) * &H100 + Data(12)) / &H2710 * U0 * Ubb, "0.0000"))
                        strA = Format(tempFloat, "0.000") & ",V" & "," & mv.GatherTime
                        ValueHsh.Add("C相电压", strA)

                        '电流
                        tempFloat = CDbl(Format((value * Data(13) * &H100 + Data(14)) / &H2710 * I0 * Ibb, "0.0000"))
                        strA = Format(tempFloat, "0.000") & ",A" & "," & mv.GatherTime
                        ValueHsh.Add("C相电流", strA)

                        '有功功率'
                        tempFloat = CDbl(Format(LocalData.BM(value * Data(15), Data(16)) / &H2710 * 3 * U0 * Ubb * I0 * Ibb, "0.0000"))
                        strA = Format(tempFloat, "0.000") & ",W" & "," & mv.GatherTime
                        ValueHsh.Add("有功功率", strA)

                        '无功功率'
                        tempFloat = CDbl(Format(LocalData.BM(value * Data(17), Data(18)) / &H2710 * 3 * U0 * Ubb * I0 * Ibb, "0.0000"))
                        strA = Format(tempFloat, "0.000") & ",var" & "," & mv.GatherTime
                        ValueHsh.Add("无功功率", strA)


                        '功率因数
                        tempFloat = CDbl(Format(LocalData.BM(value * Data(19), Data(20)) / &H2710, "0.0000"))
                        strA = Format(tempFloat, "0.000") & ",," & mv.GatherTime
                        ValueHsh.Add("功率因数", strA)

                        mv.ValueHsh = ValueHsh

                    Case 12

                        mv.DataType = CommandType.ReadData
                        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        'V,A,Hz'

                        tempFloat = CDbl(Format(LocalData.BM(value * Data(3), Data(4)) * U0 * I0 * Ubb * Ibb / &H2710, "0.0000"))
                        strA = Format(tempFloat, "0.000") & ",W" & "," & mv.GatherTime
                        ValueHsh.Add("A相有功功率", strA)

                        tempFloat = CDbl(Format(LocalData.BM(value * Data(5), Data(6)) * U0 * I0 * Ubb * Ibb / &H2710, "0.0000"))
                        strA = Format(tempFloat, "0.000") & ",W" & "," & mv.GatherTime
                        ValueHsh.Add("B相有功功率", strA)

                        tempFloat = CDbl(Format(LocalData.BM(value * Data(7), Data(8)) * U0 * I0 * Ubb * Ibb / &H2710, "0.0000"))
                        strA = Format(tempFloat, "0.000") & ",W" & "," & mv.GatherTime
                        ValueHsh.Add("C相有功功率", strA)


                        tempFloat = CDbl(Format(LocalData.BM(value * Data(9), Data(10)) * U0 * I0 * Ubb * Ibb / &H2710, "0.0000"))
                        strA = Format(tempFloat, "0.000") & ",var" & "," & mv.GatherTime
                        ValueHsh.Add("A相无功功率", strA)

                        tempFloat = CDbl(Format(LocalData.BM(value * Data(11), Data(12)) * U0 * I0 * Ubb * Ibb / &H2710, "0.0000"))
                        strA = Format(tempFloat, "0.000") & ",var" & "," & mv.GatherTime
                        ValueHsh.Add("B相无功功率", strA)

                        tempFloat = CDbl(Format(LocalData.BM(value * Data(13), Data(14)) * U0 * I0 * Ubb * Ibb / &H2710, "0.0000"))
                        strA = Format(tempFloat, "0.000") & ",var" & "," & mv.GatherTime
                        ValueHsh.Add("C相无功功率", strA)

                        tempFloat = CDbl(Format((value * Data(15) * &H100 + Data(16)) / 100, "0.0000"))
                        strA = Format(tempFloat, "0.000") & ",Hz" & "," & mv.GatherTime
                        ValueHsh.Add("频率", strA)

                        mv.ValueHsh = ValueHsh

                    Case 22

                        mv.DataType = CommandType.ReadElec
                        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                        Dim dbArr(3) As Double
                        Dim tempByte1 As Single
                        Dim tempDouble As Double
                        value = 1
                        ' Same counters and formula as the 6C 63 energy reply, but the first
                        ' counter starts at Data(3).
                        For i As Integer = 0 To 3

                            tempByte1 = Data(6 * i + 3)    '   kwh正有功
                            tempDouble = value * tempByte1 * &H10000000000
                            tempDouble += value * Data(6 * i + 4) * &H100000000
                            tempDouble += value * Data(6 * i + 5) * &H1000000
                            tempDouble += value * Data(6 * i + 6) * &H10000
                            tempDouble += value * Data(6 * i + 7) * &H100
                            tempDouble += value * Data(6 * i + 8)
                            tempDouble = tempDouble / &H2710 * 9 * U0 * I0 * Ubb * Ibb / 3000 / 3600

                            dbArr(i) = tempDouble


                        Next

                        newvalue = dbArr(0)
                        Arr1.Add(newvalue)
                        strA = Format(newvalue, "0.000") & ",kWh" & "," & mv.GatherTime
                        ValueHsh.Add("正向有功总电能", strA)

                        newvalue = dbArr(1)
                        Arr1.Add(newvalue)
                        strA = Format(newvalue, "0.000") & ",kWh" & "," & mv.GatherTime
                        ValueHsh.Add("反向有功总电能", strA)

                        newvalue = dbArr(2)
                        Arr1.Add(newvalue)
                        strA = Format(newvalue, "0.000") & ",kvarh" & "," & mv.GatherTime
                        ValueHsh.Add("正向无功总电能", strA)
                        newvalue = dbArr(3)
                        Arr1.Add(newvalue)
                        strA = Format(newvalue, "0.000") & ",kvarh" & "," & mv.GatherTime
                        ValueHsh.Add("反向无功总电能", strA)
                        mv.ValueHsh = ValueHsh
                        mv.DnArr = Arr1

                    Case 4
                        mv.DataType = CommandType.ReadKG
                        Dim tempstr1 As String
                        Dim tempstr2 As String
                        ' Switch byte at Data(3), alarm number at Data(4), limits at Data(5) to
                        ' Data(8), decoded with the same factors as the 6C 63 layouts.
                        tempstr1 = Right("0" & Hex(Data(3 + 0)), 2)
                        tempstr2 = Mid(tempstr1, 1, 1)
                        strA = Mid(tempstr1, 2, 1)

                        tempstr2 = LocalData.ZHuanHuan(tempstr2)
                        strA = LocalData.ZHuanHuan(strA)

                        mv.KGIn0 = Mid(tempstr2, 4, 1)
                        mv.KGIn1 = Mid(tempstr2, 3, 1)

                        mv.KGOut = Mid(strA, 4, 1)

                        tempLong = Data(4 + 0)
                        mv.AlarmPara = Trim(Str(tempLong))

                        '这里的处理需重新计算是因为软件里设置的是报警上限的字节数*变量系数，仅是为了界面的友好性，
                        '此处实际传出的是标准数值
                        Dim HexValue As Double = 1

                        Select Case tempLong
                            Case 1, 3, 5, 14
                                HexValue = HexValue * (U0 * Ubb) / &H2710


                            Case 2, 4, 6, 15
                                HexValue = HexValue * (I0 * Ibb) / &H2710


                            Case 7, 8
                                HexValue = HexValue * (3 * U0 * Ubb * I0 * Ibb) / &H2710


                            Case 0
                                HexValue = HexValue

                            Case 9
                                HexValue = HexValue / &H2710
                            Case 13
                                HexValue = HexValue / 100
                            Case 10, 11, 12, 16
                                HexValue = HexValue * (U0 * Ubb * I0 * Ibb) / &H2710

                        End Select


                        value = 1
                        mv.AlarmUP = CStr((value * Data(5 + 0) * &H100 + Data(6 + 0)) * HexValue)
                        mv.AlarmDown = CStr((value * Data(7 + 0) * &H100 + Data(8 + 0)) * HexValue)

                End Select
            ElseIf Data(1) = &H10 Then

                ' Write-multiple acknowledgement: DataType follows LocalData.CommandName, which is
                ' not cleared; an unmatched name leaves DataType 0.
                If LocalData.CommandName = "设置开关" Then
                    mv.DataType = CommandType.SetKG
                ElseIf LocalData.CommandName = "设置变比" Then

                    mv.DataType = CommandType.SetBB

                ElseIf LocalData.CommandName = "设置地址波特率" Then

                    mv.DataType = CommandType.SetPara

                ElseIf LocalData.CommandName = "清除电能" Then

                    mv.DataType = CommandType.ClearElec
                ElseIf LocalData.CommandName = "设置报警" Then

                    mv.DataType = CommandType.SetAlarm

                ElseIf LocalData.CommandName = "设置无功功率算法" Then

                    mv.DataType = CommandType.SetComputeWG

                End If

            ElseIf Data(1) = &H6 Then
                '对Modbus 100个命令返回做集中处理

                'modbus模式下，第一条发的是修改报警数值的设置
                Dim tempstr1 As String
                ' Single-register acknowledgement: register 0001 means ratios, and a pending
                ' "设置开关" overrides it to SetKG. Other registers with other names leave DataType 0.
                tempstr1 = Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
                Select Case tempstr1
                    Case "0001"
                        mv.DataType = CommandType.SetBB

                End Select
                If LocalData.CommandName = "设置开关" Then
                    mv.DataType = CommandType.SetKG
                End If

            Else
                ' Function bytes other than 3, 0x10 and 6 are rejected.
                Return Nothing

            End If

        Else
            Return Nothing
        End If
        Return mv
    End Function

    ''' <summary>
    ''' Parses a text reply, choosing the layout by its first character ("&gt;", "!" or ":") and
    ''' then by its length. Unlike the binary overload it never returns Nothing: another first
    ''' character, or a length matching no case, gives a ModuleValue with DataType 0. U0, I0, Ubb
    ''' and Ibb scale the readings; the range fields of the result are filled only by range replies.
    ''' </summary>
    Public Function DealData(ByVal Data As String, ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        Dim mv As New ModuleValue
        Dim strA, strB As String
        '数据返回值Hash 表
        Dim ValueHsh As New Dictionary(Of String, String)
        Dim tempFloat As Double
        Dim tempLong As Long
        Dim tempByte As Double
        Dim sign As Single
        Dim value As Double = 1
        Dim valueD As Double = 0

        Dim Arr1 As New ArrayList

        value = 1
        If Left(Data, 1) = ">" Then '回路检查
            '设备搜索命令',123E4A312E353401,123E为名称（同前），4A31345401 为地址。4A31345401 的后3个字节为设备条形码（须与外壳条形码吻合），34 54 01 其中 3 为表示单相表（1 为三相表）T 为类型，01 为年份（16ascil码）
            'DL/T645       :4C 57 ADDR(4)	3E3D 4632 3738 4B01 5478 0C3C 33A5
            strA = InStr(1, Data, ">", vbBinaryCompare)
            ' Length 12: four hex pairs from character 4 give U0 (doubled), I0, Ubb and Ibb; the
            ' trailing "&" makes Val read each pair as a Long.
            If Data.Length = 12 Then
                mv.DataType = CommandType.ReadUI
                mv.ModType = "IXTETOR9033F"
                mv.U0 = Val("&H" & Mid(Data, 4, 2) & "&") * 2
                mv.I0 = Val("&H" & Mid(Data, 6, 2) & "&")
                mv.Ubb = Val("&H" & Mid(Data, 8, 2) & "&")
                mv.Ibb = Val("&H" & Mid(Data, 10, 2) & "&")

            ElseIf Data.Length = 65 Then
                mv.DataType = CommandType.ReadData
                mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                'V,A,Hz'
                tempFloat = value * Val(Mid(Data, 1 + strA, 7)) * Ubb * U0
                strB = Format(tempFloat, "0.000") & ",V" & "," & mv.GatherTime
                ValueHsh.Add("A相电压", strB)

                tempFloat = value * Val(Mid(Data, 8 + strA, 7)) * Ibb * I0
                strB = Format(tempFloat, "0.000") & ",A" & "," & mv.GatherTime
                ValueHsh.Add("A相电流", strB)


                tempFloat = value * Val(Mid(Data, 15 + strA, 7)) * Ubb * U0
                strB = Format(tempFloat, "0.000") & ",V" & "," & mv.GatherTime
                ValueHsh.Add("B相电压", strB)

                tempFloat = value * Val(Mid(Data, 22 + strA, 7)) * Ibb * I0
                strB = Format(tempFloat, "0.000") & ",A" & "," & mv.GatherTime
                ValueHsh.Add("B相电流", strB)


                tempFloat = value * Val(Mid(Data, 29 + strA, 7)) * Ubb * U0
                strB = Format(tempFloat, "0.000") & ",V" & "," & mv.GatherTime
                ValueHsh.Add("C相电压", strB)

                tempFloat = value * Val(Mid(Data, 36 + strA, 7)) * Ibb * I0
                strB = Format(tempFloat, "0.000") & ",A" & "," & mv.GatherTime
                ValueHsh.Add("C相电流", strB)

                valueD = value * Val(Mid(Data, 43 + strA, 7)) * Ubb * U0 * I0 * Ibb * 3
                strB = Format(valueD, "0.0000") & ",W" & "," & mv.GatherTime
                ValueHsh.Add("有功功率", strB)

                tempFloat = value * Val(Mid(Data, 50 + strA, 7)) * Ubb * U0 * I0 * Ibb * 3
                strB = Format(tempFloat, "0.0000") & ",var" & "," & mv.GatherTime
                ValueHsh.Add("无功功率", strB)

                tempFloat = Math.Sqrt(valueD ^ 2 + tempFloat ^ 2)
                strB = Format(tempFloat, "0.0000") & ",VA" & "," & mv.GatherTime
                ValueHsh.Add("视在功率", strB)

                tempFloat = value * Val(Mid(Data, 57 + strA, 7))
                strB = Format(tempFloat, "0.0000") & ",," & mv.GatherTime
                ValueHsh.Add("功率因数", strB)

                mv.ValueHsh = ValueHsh

            ElseIf Data.Length = 51 Then
                mv.DataType = CommandType.ReadPAsc
                mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                ' Length 51: seven fields from character 2, six per-phase powers scaled by U0 × I0
                ' × Ubb × Ibb without the factor 3, and a frequency used as read.
                tempFloat = value * Val(Mid(Data, 1 + strA, 7)) * Ubb * U0 * I0 * Ibb
                strB = Format(tempFloat, "0.000") & ",W" & "," & mv.GatherTime
                ValueHsh.Add("A相有功功率", strB)

                tempFloat = value * Val(Mid(Data, 8 + strA, 7)) * Ubb * U0 * I0 * Ibb
                strB = Format(tempFloat, "0.000") & ",W" & "," & mv.GatherTime
                ValueHsh.Add("B相有功功率", strB)

                tempFloat = value * Val(Mid(Data, 15 + strA, 7)) * Ubb * U0 * I0 * Ibb
                strB = Format(tempFloat, "0.000") & ",W" & "," & mv.GatherTime
                ValueHsh.Add("C相有功功率", strB)

                tempFloat = value * Val(Mid(Data, 22 + strA, 7)) * Ubb * U0 * I0 * Ibb
                strB = Format(tempFloat, "0.000") & ",var" & "," & mv.GatherTime
                ValueHsh.Add("A相无功功率", strB)

                tempFloat = value * Val(Mid(Data, 29 + strA, 7)) * Ubb * U0 * I0 * Ibb
                strB = Format(tempFloat, "0.000") & ",var" & "," & mv.GatherTime
                ValueHsh.Add("B相无功功率", strB)

                tempFloat = value * Val(Mid(Data, 36 + strA, 7)) * Ubb * U0 * I0 * Ibb
                strB = Format(tempFloat, "0.000") & ",var" & "," & mv.GatherTime
                ValueHsh.Add("C相无功功率", strB)

                tempFloat = value * Val(Mid(Data, 43 + strA, 7))
                strB = Format(tempFloat, "0.000") & ",Hz" & "," & mv.GatherTime
                ValueHsh.Add("频率", strB)
                mv.ValueHsh = ValueHsh


            ElseIf Data.Length = 52 Then
                mv.DataType = CommandType.ReadElec
                mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                Dim dbArr(3) As Double
                For i As Integer = 0 To 3
                    For j As Integer = 1 To 6
                        ' Length 52: four 12-hex-digit counters at characters 2, 14, 26 and 38,
                        ' read two digits at a time and weighted by 256^(6 − j). Energy = raw /
                        ' 1111.11… × U0 × I0 × Ubb × Ibb / 3 / 1000 / 3600; 9,600,000 with 250, 5
                        ' and both ratios 1 gives 8640 × 1250 / 10,800,000 = 1, the inverse of
                        ' ClearElecAsc.
                        valueD = "&H" & Mid(Data, j * 2 + i * 12 + strA - 1, 2)
                        dbArr(i) += valueD * (256 ^ (6 - j))


                    Next
                    dbArr(i) = dbArr(i) / 1111.111111111111 * U0 * I0 * Ubb * Ibb / 3 / 1000 / 3600


                Next

                tempFloat = dbArr(0)
                Arr1.Add(tempFloat)
                strB = Format(tempFloat, "0.000") & ",kWh" & "," & mv.GatherTime
                ValueHsh.Add("正向有功总电能", strB)

                tempFloat = dbArr(1)
                Arr1.Add(tempFloat)
                strB = Format(tempFloat, "0.000") & ",kWh" & "," & mv.GatherTime
                ValueHsh.Add("反向有功总电能", strB)

                tempFloat = dbArr(2)
                Arr1.Add(tempFloat)
                strB = Format(tempFloat, "0.000") & ",kvarh" & "," & mv.GatherTime
                ValueHsh.Add("正向无功总电能", strB)
                tempFloat = dbArr(3)
                Arr1.Add(tempFloat)
                strB = Format(tempFloat, "0.000") & ",kvarh" & "," & mv.GatherTime
                ValueHsh.Add("反向无功总电能", strB)
                mv.DnArr = Arr1
                mv.ValueHsh = ValueHsh

            ElseIf Data.Length = 14 Then
                mv.DataType = CommandType.ReadKG
                ' strA is reset to 0 so positions count from the start: characters 2 and 3 are the
                ' switch digits, 4 and 5 the alarm number, 6 to 9 the upper and 10 to 13 the lower
                ' raw limit.
                strA = 0
                'DL/T645       :4C 57 ADDR(4)	3E3D 4632 3738 4B01 5478 0C3C 33A5
                Dim tempstr1 As String
                tempstr1 = Mid(Data, strA + 2, 1)
                strB = Mid(Data, strA + 3, 1)

                tempstr1 = LocalData.ZHuanHuan(tempstr1)
                strB = LocalData.ZHuanHuan(strB)

                mv.KGIn0 = Mid(tempstr1, 4, 1)
                mv.KGIn1 = Mid(tempstr1, 3, 1)

                mv.KGOut = Mid(strB, 4, 1)

                tempByte = CInt(Val("&H" & Mid(Data, strA + 4, 2)))
                mv.AlarmPara = Trim(Str(tempByte))

                '这里的处理需重新计算是因为软件里设置的是报警上限的字节数*变量系数，仅是为了界面的友好性，
                '此处实际传出的是标准数值
                Dim HexValue As Double = 1

                Select Case tempByte
                    Case 1, 3, 5, 14
                        HexValue = HexValue * (U0 * Ubb) / &H2710


                    Case 2, 4, 6, 15
                        HexValue = HexValue * (I0 * Ibb) / &H2710


                    Case 7, 8
                        HexValue = HexValue * (3 * U0 * I0 * Ubb * Ibb) / &H2710


                    Case 0
                        HexValue = HexValue

                    Case 9
                        HexValue = HexValue / &H2710
                    Case 13
                        HexValue = HexValue / 100
                    Case 10, 11, 12, 16
                        HexValue = HexValue * (U0 * I0 * Ubb * Ibb) / &H2710

                End Select
                ' Here the scaled limits are numbers assigned to the String fields, so VB's
                ' default number-to-text conversion decides their format rather than Format.
                mv.AlarmUP = Val("&H" & Mid(Data, strA + 6, 4)) * HexValue
                mv.AlarmDown = Val("&H" & Mid(Data, strA + 10, 4)) * HexValue

                ' An alarm number above 0 forces TDindex to 0 and clears TDEnabled; 0 sets
                ' TDEnabled and leaves TDindex unchanged.
                If CDbl(mv.AlarmPara) > 0 Then

                    mv.TDindex = 0
                    mv.TDEnabled = False

                Else
                    mv.TDEnabled = True

                End If

            End If


        ElseIf Left(Data, 1) = "!" Then
            '设备搜索命令',123E4A312E353401,123E为名称（同前），4A31345401 为地址。4A31345401 的后3个字节为设备条形码（须与外壳条形码吻合），34 54 01 其中 3 为表示单相表（1 为三相表）T 为类型，01 为年份（16ascil码）
            'DL/T645       :4C 57 ADDR(4)	3E3D 4632 3738 4B01 5478 0C3C 33A5
            If Data.Length = 9 Then
                LocalData.CommandName = ""
                mv.DataType = CommandType.SearchData
                mv.Addr = Val("&H" & Mid(Data, 2, 2) & "&")
                mv.ModType = "IXTETOR" & Mid(Data, 4, 5)

            ElseIf Data.Length = 4 Then
                ' Length 4: acknowledgement whose meaning comes from the trimmed
                ' LocalData.CommandName, which is cleared once a name matches; an unmatched name
                ' leaves DataType 0.
                If LocalData.CommandName.Trim = "设置开关" Then
                    LocalData.CommandName = ""
                    mv.DataType = CommandType.SetKG
                ElseIf LocalData.CommandName.Trim = "设置地址波特率" Then
                    LocalData.CommandName = ""
                    mv.DataType = CommandType.SetPara
                ElseIf LocalData.CommandName.Trim = "设置变比" Then
                    LocalData.CommandName = ""
                    mv.DataType = CommandType.SetBB
                ElseIf LocalData.CommandName.Trim = "清除电能" Then
                    LocalData.CommandName = ""
                    mv.DataType = CommandType.ClearElec
                ElseIf LocalData.CommandName.Trim = "设置报警" Then
                    LocalData.CommandName = ""
                    mv.DataType = CommandType.SetAlarm
                End If
            ElseIf Data.Length = 12 Then


                '设备搜索命令',123E4A312E35340105D5 为命令（D5是前面所有ascii和的hex校验(mod256)。),123E为名称（任意）
                '4A31345401 为地址。4A31345401 的后3个字节为设备条形码（须与外壳条形码吻合），34 54 01 其中 3 为表示单相表（1 为三相表）T 为类型，01 为年份（16ascil码）()
                'DL/T645       :4C 57 ADDR(4)	3E3D 4632 3738 4B01 5478 0C3C 33A5

                '根据小触摸的条形码规则，前2位代表三相3 单相4,,3/4（区分是63还是64系列）  T代表通讯方式，01代表年份
                mv.DataType = CommandType.ReadUI
                ' Length 12 after "!": the same range decoding as the 12-character ">" reply, U0
                ' doubled.
                mv.U0 = Val("&H" & Mid(Data, 4, 2) & "&") * 2
                mv.I0 = Val("&H" & Mid(Data, 6, 2) & "&")
                mv.Ubb = Val("&H" & Mid(Data, 8, 2) & "&")
                mv.Ibb = Val("&H" & Mid(Data, 10, 2) & "&")

            End If

        ElseIf Left(Data, 1) = ":" Then

            ' A pending search or configuration read makes any ":" reply a search result, whatever
            ' its length, with the address from characters 2 and 3.
            If LocalData.CommandName.Trim = "搜索设备" Or LocalData.CommandName.Trim = "读配置" Then
                LocalData.CommandName = ""
                mv.DataType = CommandType.SearchData
                mv.Addr = Val("&H" & Mid(Data, 2, 2) & "&")
                mv.ModType = "IXTETOR9033F"
            Else
                '读无功算法，有很多地方和老的协议搜索设备混淆，这里用字符串搜索命令规避混淆问题
                Select Case Data.Length - 17


                    ' Data starts at character 8, after ":", address, function and byte count.
                    ' Length − 17 is 2 for 8 data digits, 30 for 36, 22 for 28, 42 for 48 and 6
                    ' for 12, that is two, nine, seven, twelve and three registers; 0 is the
                    ' 17-character write acknowledgement.
                    Case 2
                        mv.DataType = CommandType.ReadUI
                        mv.U0 = 2 * Val("&H" & Mid(Data, 8, 2) & "&")
                        mv.I0 = Val("&H" & Mid(Data, 10, 2) & "&")
                        mv.Ubb = Val("&H" & Mid(Data, 12, 2) & "&")
                        mv.Ibb = Val("&H" & Mid(Data, 14, 2) & "&")

                    Case 30

                        mv.DataType = CommandType.ReadData
                        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        '电压
                        tempFloat = value * Val("&H" & Mid(Data, 8, 2)) * &H100 + Val("&H" & Mid(Data, 10, 2))
                        tempFloat = tempFloat / &H2710 * U0 * Ubb
                        strB = Format(tempFloat, "0.000") & ",V" & "," & mv.GatherTime
                        ValueHsh.Add("A相电压", strB)

                        '电流
                        tempFloat = value * Val("&H" & Mid(Data, 12, 2)) * &H100 + Val("&H" & Mid(Data, 14, 2))
                        tempFloat = tempFloat / &H2710 * I0 * Ibb

                        strB = Format(tempFloat, "0.000") & ",A" & "," & mv.GatherTime
                        ValueHsh.Add("A相电流", strB)

                        '电压
                        tempFloat = value * Val("&H" & Mid(Data, 16, 2)) * &H100 + Val("&H" & Mid(Data, 18, 2))
                        tempFloat = tempFloat / &H2710 * U0 * Ubb
                        strB = Format(tempFloat, "0.000") & ",V" & "," & mv.GatherTime
                        ValueHsh.Add("B相电压", strB)

                        '电流
                        tempFloat = value * Val("&H" & Mid(Data, 20, 2)) * &H100 + Val("&H" & Mid(Data, 22, 2))
                        tempFloat = tempFloat / &H2710 * I0 * Ibb
                        strB = Format(tempFloat, "0.000") & ",A" & "," & mv.GatherTime
                        ValueHsh.Add("B相电流", strB)

                        '电压
                        tempFloat = value * Val("&H" & Mid(Data, 24, 2)) * &H100 + Val("&H" & Mid(Data, 26, 2))
                        tempFloat = tempFloat / &H2710 * U0 * Ubb
                        strB = Format(tempFloat, "0.000") & ",V" & "," & mv.GatherTime
                        ValueHsh.Add("C相电压", strB)

                        '电流
                        tempFloat = value * Val("&H" & Mid(Data, 28, 2)) * &H100 + Val("&H" & Mid(Data, 30, 2))
                        tempFloat = tempFloat / &H2710 * I0 * Ibb
                        strB = Format(tempFloat, "0.000") & ",A" & "," & mv.GatherTime
                        ValueHsh.Add("C相电流", strB)

                        Dim tempByteArr(2) As Double
                        For i As Integer = 0 To 2
                            sign = 1
                            ' Fields at characters 32, 36 and 40 are signed: a high pair of 0x80
                            ' or more is negative with bit 7 removed. The first two are total
                            ' powers using the factor 3, the third a power factor over 10000.
                            tempByte = Val("&H" & Mid(Data, 32 + i * 4, 2))
                            If tempByte >= &H80 Then
                                tempByte = tempByte And &H7F
                                sign = -1
                            End If
                            tempFloat = value * tempByte * &H100 + Val("&H" & Mid(Data, 32 + i * 4 + 2, 2))
                            If (i = 2) Then
                                tempFloat = sign * tempFloat / &H2710
                            Else
                                tempFloat = sign * tempFloat / &H2710 * 3 * U0 * I0 * Ibb * Ubb
                            End If
                            tempByteArr(i) = tempFloat
                        Next

                        '有功功率'
                        tempFloat = tempByteArr(0)
                        strB = Format(tempFloat, "0.0000") & ",W" & "," & mv.GatherTime
                        ValueHsh.Add("有功功率", strB)

                        '无功功率'
                        tempFloat = tempByteArr(1)
                        strB = Format(tempFloat, "0.0000") & ",var" & "," & mv.GatherTime
                        ValueHsh.Add("无功功率", strB)

                        tempFloat = Math.Sqrt(tempByteArr(0) ^ 2 + tempByteArr(1) ^ 2)
                        strB = Format(tempFloat, "0.0000") & ",VA" & "," & mv.GatherTime
                        ValueHsh.Add("视在功率", strB)

                        tempFloat = tempByteArr(2)
                        strB = Format(tempFloat, "0.0000") & ",," & mv.GatherTime
                        ValueHsh.Add("功率因数", strB)

                        mv.ValueHsh = ValueHsh

                    Case 22
                        mv.DataType = CommandType.ReadPAsc
                        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                        Dim tempByteArr(5) As Double
                        value = 1
                        ' Six signed per-phase powers from character 8 without the factor 3,
                        ' followed by a signed frequency at character 32 in hundredths, so "1388"
                        ' gives 50.
                        For i As Integer = 0 To 5
                            sign = 1
                            tempByte = Val("&H" & Mid(Data, 8 + i * 4, 2))
                            If tempByte >= &H80 Then
                                tempByte = tempByte And &H7F
                                sign = -1
                            End If
                            tempFloat = value * tempByte * &H100 + Val("&H" & Mid(Data, 8 + i * 4 + 2, 2))
                            tempFloat = sign * tempFloat / &H2710 * U0 * I0 * Ubb * Ibb
                            tempByteArr(i) = tempFloat

                        Next

                        '有功功率'
                        tempFloat = tempByteArr(0)
                        strB = Format(tempFloat, "0.000") & ",W" & "," & mv.GatherTime
                        ValueHsh.Add("A相有功功率", strB)

                        tempFloat = tempByteArr(1)
                        strB = Format(tempFloat, "0.000") & ",W" & "," & mv.GatherTime
                        ValueHsh.Add("B相有功功率", strB)

                        tempFloat = tempByteArr(2)
                        strB = Format(tempFloat, "0.000") & ",W" & "," & mv.GatherTime
                        ValueHsh.Add("C相有功功率", strB)

                        tempFloat = tempByteArr(3)

                        '无功功率
                        strB = Format(tempFloat, "0.000") & ",var" & "," & mv.GatherTime
                        ValueHsh.Add("A相无功功率", strB)

                        tempFloat = tempByteArr(4)
                        strB = Format(tempFloat, "0.000") & ",var" & "," & mv.GatherTime
                        ValueHsh.Add("B相无功功率", strB)
                        tempFloat = tempByteArr(5)
                        strB = Format(tempFloat, "0.000") & ",var" & "," & mv.GatherTime
                        ValueHsh.Add("C相无功功率", strB)

                        sign = 1
                        tempByte = Val("&H" & Mid(Data, 32, 2))
                        If tempByte >= &H80 Then
                            tempByte = tempByte And &H7F
                            sign = -1
                        End If
                        tempFloat = value * tempByte * &H100 + Val("&H" & Mid(Data, 32 + 2, 2))
                        tempFloat = sign * tempFloat / 100
                        strB = Format(tempFloat, "0.000") & ",Hz" & "," & mv.GatherTime
                        ValueHsh.Add("频率", strB)

                        mv.ValueHsh = ValueHsh

                    Case 42

                        mv.DataType = CommandType.ReadElec
                        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                        Dim tempByteArr(3) As Double
                        Dim tempByteA, tempByteB, tempByteC, tempByteD, tempByteE As Double
                        For i As Integer = 0 To 3
                            ' Four counters of twelve hex digits from character 8, weighted byte
                            ' by byte; the formula matches the binary energy replies, so 9,600,000
                            ' reads as 1 with 250, 5 and both ratios 1.
                            tempByte = Val("&H" & Mid(Data, 8 + i * 12, 2))
                            tempByte = tempByte * 1099511627776 '&H10000000000
                            tempByteA = Val("&H" & Mid(Data, 10 + i * 12, 2))
                            tempByteA = tempByteA * 4294967296 '&H100000000
                            tempByteB = Val("&H" & Mid(Data, 12 + i * 12, 2))
                            tempByteB = tempByteB * 16777216 '&H1000000
                            tempByteC = Val("&H" & Mid(Data, 14 + i * 12, 2))
                            tempByteC = tempByteC * 65536 '&H10000
                            tempByteD = Val("&H" & Mid(Data, 16 + i * 12, 2))
                            tempByteD = tempByteD * 256 '&H100
                            tempByteE = Val("&H" & Mid(Data, 18 + i * 12, 2))

                            tempFloat = tempByte + tempByteA + tempByteB + tempByteC + tempByteD + tempByteE
                            tempFloat = tempFloat / &H2710 * 9 * U0 * I0 * Ubb * Ibb / 3000 / 3600
                            tempByteArr(i) = tempFloat
                        Next
                        '正向有功总电能
                        tempFloat = tempByteArr(0)
                        Arr1.Add(tempFloat)
                        strB = Format(tempFloat, "0.000") & ",kWh" & "," & mv.GatherTime
                        ValueHsh.Add("正向有功总电能", strB)

                        tempFloat = tempByteArr(1)
                        Arr1.Add(tempFloat)
                        strB = Format(tempFloat, "0.000") & ",kWh" & "," & mv.GatherTime
                        ValueHsh.Add("反向有功总电能", strB)

                        tempFloat = tempByteArr(2)
                        Arr1.Add(tempFloat)
                        strB = Format(tempFloat, "0.000") & ",kvarh" & "," & mv.GatherTime
                        ValueHsh.Add("正向无功总电能", strB)
                        tempFloat = tempByteArr(3)
                        Arr1.Add(tempFloat)
                        strB = Format(tempFloat, "0.000") & ",kvarh" & "," & mv.GatherTime
                        ValueHsh.Add("反向无功总电能", strB)
                        mv.DnArr = Arr1
                        mv.ValueHsh = ValueHsh

                    Case 6

                        mv.DataType = CommandType.ReadKG

                        Dim tempstr1 As String
                        ' Switch digits at characters 8 and 9, alarm number at 10 and 11, limits
                        ' at 12 to 15 and 16 to 19.
                        tempstr1 = Mid(Data, 8 + 0, 1)
                        strB = Mid(Data, 8 + 1, 1)

                        tempstr1 = LocalData.ZHuanHuan(tempstr1)
                        strB = LocalData.ZHuanHuan(strB)

                        mv.KGIn0 = Mid(tempstr1, 4, 1)
                        mv.KGIn1 = Mid(tempstr1, 3, 1)

                        mv.KGOut = Mid(strB, 4, 1)

                        tempLong = Val("&H" & Mid(Data, 10, 2))
                        mv.AlarmPara = Trim(Str(tempLong))

                        '这里的处理需重新计算是因为软件里设置的是报警上限的字节数*变量系数，仅是为了界面的友好性，
                        '此处实际传出的是标准数值
                        Dim HexValue As Double = 1

                        Select Case tempLong
                            Case 1, 3, 5, 14
                                HexValue = HexValue * (U0 * Ubb) / &H2710


                            Case 2, 4, 6, 15
                                HexValue = HexValue * (I0 * Ibb) / &H2710


                            Case 7, 8
                                HexValue = HexValue * (3 * U0 * Ubb * I0 * Ibb) / &H2710


                            Case 0
                                HexValue = HexValue

                            Case 9
                                HexValue = HexValue / &H2710
                            Case 13
                                HexValue = HexValue / 100
                            Case 10, 11, 12, 16
                                HexValue = HexValue * (U0 * Ubb * I0 * Ibb) / &H2710

                        End Select


                        value = 1
                        ' AlarmUP is formatted to four decimals and AlarmDown to three, so equal
                        ' raw values give strings of different length.
                        mv.AlarmUP = Format(((value * Val("&H" & Mid(Data, 12, 2)) * &H100 + Val("&H" & Mid(Data, 14, 2))) * HexValue), "0.0000")
                        mv.AlarmDown = Format((Val("&H" & Mid(Data, 16, 4)) * HexValue), "0.000")


                    Case 0

                        ' Acknowledgement: DataType follows the trimmed LocalData.CommandName,
                        ' which is cleared once a name matches; an unmatched name leaves DataType
                        ' 0.
                        If LocalData.CommandName.Trim = "设置开关" Then
                            LocalData.CommandName = ""
                            mv.DataType = CommandType.SetKG
                        ElseIf LocalData.CommandName.Trim = "设置地址波特率" Then
                            LocalData.CommandName = ""
                            mv.DataType = CommandType.SetPara
                        ElseIf LocalData.CommandName.Trim = "设置变比" Then
                            LocalData.CommandName = ""
                            mv.DataType = CommandType.SetBB
                        ElseIf LocalData.CommandName.Trim = "清除电能" Then
                            LocalData.CommandName = ""
                            mv.DataType = CommandType.ClearElec
                        ElseIf LocalData.CommandName.Trim = "设置报警" Then
                            LocalData.CommandName = ""
                            mv.DataType = CommandType.SetAlarm
                        End If

                End Select

            End If


        End If
        Return mv
    End Function
End Class
