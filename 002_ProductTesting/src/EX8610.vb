''' <summary>
''' Builds Modbus RTU request frames for one metering device and turns the device's replies back
''' into a ModuleValue. Each builder fills in the slave address, the function code and the start
''' register with its count or data, then appends a two-byte checksum low byte first, either inline
''' from LocalData.CRC or through LocalData.AddCrc. DealData checks a reply with
''' LocalData.JudgeCheck and picks a decoder from the function code, then from the reply length for
''' reads, and then from LocalData.CommandName where two reads share a length. The caller must
''' therefore set CommandName to the name of the command that was sent before it parses the reply.
''' Many read decoders fill exactly the fields that the matching setter encodes, so a value can be
''' read, edited and written back with the same layout.
''' </summary>
Public Class EX8610
    Public Sub New()

    End Sub
    ''' <summary>
    ''' DealData stores one of these in ModuleValue.DataType to say which fields it filled.
    ''' ReadElec, ReadXBHYL and Readxb have no explicit value, so they take 3, 4 and 5 by counting
    ''' on from ReadDcs. No member is 0, and 0 is what DataType holds when a reply matches no case.
    ''' </summary>
    Public Enum CommandType
        SearchData = 1
        ReadDcs = 2
        ReadElec
        ReadXBHYL
        Readxb
        ReadXJXS = 7
        ReadMaxMin = 9
        ClearMaxMin = 11
        ReadWarn = 12
        ReadSwitchIn = 13
        ReadJDQOut = 15
        SetSwitchout = 16
        SetJDQOUT = 17
        ReadKGLElec = 18
        ReadPara = 19
        SetPara = 20
        SetElec = 21
        ClearElec = 22
        ClearKGLElec = 23
        ReadWarnData = 24
        SetWarnData = 25
        ReadTimeRate = 26
        SetTimeRate = 27
        ReadRatePara = 28
        SetRatePara = 29
        ReadTime = 30
        SetTime = 31
        ClearYXSwitch = 32
        SetZX = 40
        SetYuan = 41
        ReadZX = 42
        ReadRange = 43
        WriteRange = 44
        ReadAnRange = 45
        SetAnRange = 46
        ReadAnalog = 47
        ReadRelay = 48
        SetRelay = 49
        ReadWarnUD = 60
        SetWarnUD = 61
    End Enum

    ''' <summary>
    ''' Carries data in both directions: the setters read the fields they send from it, and DealData
    ''' returns a new instance with only the decoded reply's fields set. Arrays declared with (N)
    ''' hold N+1 items, so Warn has four slots, RatePara sixteen, AnRange nine, Relevancy ten and
    ''' WarnUDLimit seventeen.
    ''' </summary>
    Public Class ModuleValue
        Public Length As Long
        Public ModBtl As String
        Public ModSetting As String
        Public Addr As Integer
        ''' <summary>
        ''' U0 and I0 default to 250 and 5. A SearchData reply overwrites them from the device, and
        ''' callers pass them to DealData and SetWarnUD as the full-scale factors for raw readings.
        ''' </summary>
        Public U0 As Integer = 250
        Public I0 As Integer = 5
        ''' <summary>
        ''' Ratios multiplied into U0 and I0 when ISzxPara or ISzxDl asks for it. With the default
        ''' of 1, the scaled and unscaled paths give the same numbers.
        ''' </summary>
        Public Ubb As Integer = 1
        Public Ibb As Integer = 1
        Public Btl As String
        Public Verfy As String
        Public Version As String
        Public ModType As String = "EX8+增强型"
        ''' <summary>
        ''' Set only by DealData. It tells the caller which of the fields below hold the reply's
        ''' values.
        ''' </summary>
        Public DataType As CommandType
        Public GatherTime As String
        ''' <summary>
        ''' Filled by ReadElec and ReadDcs replies with strings shaped "number,unit,gather time",
        ''' keyed by quantity name. DealData uses Dictionary.Add, so each key appears once per
        ''' reply.
        ''' </summary>
        Public ValueHsh As Dictionary(Of String, String)
        ''' <summary>
        ''' Btl485 runs 0 to 4 and Seting485 runs 0 to 3. SetPara writes Btl485 + 3 as the low hex
        ''' digit of one byte, and DealData maps low nibbles 0011 to 0111 back to 0 to 4.
        ''' </summary>
        Public Btl485 As Integer
        Public Seting485 As Integer
        ''' <summary>
        ''' True stands for a 0 character in the direction nibble. SetPara writes and DealData reads
        ''' with that same inverted sense.
        ''' </summary>
        Public IAfx As Boolean
        Public IBfx As Boolean
        Public ICfx As Boolean
        Public UpdateTime As String
        Public CrcTime As String
        ''' <summary>
        ''' BgLightTime and CrcTime are numeric strings. SetPara converts each with CByte, so each
        ''' must hold a whole number from 0 to 255.
        ''' </summary>
        Public BgLightTime As String
        Public ProtectPWD As String
        Public TestTime As String
        Public VLNindex As Integer
        Public ICTindex As Integer
        Public ElecMC1index As Integer
        Public ElecMC2index As Integer
        ''' <summary>
        ''' Only slots 2 and 3 are sent, by SetKGL. The matching JDQMCData strings must hold
        ''' numbers, because SetKGL splits them with \ 256 and Mod 256.
        ''' </summary>
        Public JDQMC(3) As Boolean
        Public JDQMCData(3) As String
        ''' <summary>
        ''' Two-digit text written by the ReadTime decoder and read back with Val by SetTime. Each
        ''' part must fit in one byte.
        ''' </summary>
        Public Years As String
        Public Months As String
        Public Days As String
        Public Hours As String
        Public Minutes As String
        Public Seconds As String
        ''' <summary>
        ''' Hex text that SetElec reads two characters per byte when the index is 8. Its 24 bytes
        ''' need 48 characters.
        ''' </summary>
        Public SetElecStr As String = ""

        ''' <summary>
        ''' Percentage strings such as "03.450%": VIHYL gets six from the ReadXBHYL branch, and Varr
        ''' gets twenty-five from the Readxb case.
        ''' </summary>
        Public VIHYL As New ArrayList
        Public Varr As New ArrayList
        ''' <summary>
        ''' Max/min lists. For each quantity DealData adds a text label, then the scaled value, then
        ''' six two-digit strings taken from the bytes that follow the value, so a filled list has
        ''' eight entries.
        ''' </summary>
        Public U1Marr As New ArrayList
        Public U2Marr As New ArrayList
        Public U3Marr As New ArrayList
        Public U12Marr As New ArrayList
        Public U23Marr As New ArrayList
        Public U31Marr As New ArrayList
        Public I1Marr As New ArrayList
        Public I2Marr As New ArrayList
        Public I3Marr As New ArrayList
        Public PMarr As New ArrayList
        Public QMarr As New ArrayList
        Public SMarr As New ArrayList
        Public PFMarr As New ArrayList
        Public FMarr As New ArrayList
        Public Dmd_PMarr As New ArrayList
        Public Dmd_QMarr As New ArrayList
        Public Dmd_SMarr As New ArrayList
        ''' <summary>
        ''' Four strings, each built by joining the ZHuanHuan text of the hex digits of the ReadWarn
        ''' reply bytes.
        ''' </summary>
        Public Warn(3) As String
        ''' <summary>
        ''' One entry per character that DealReadSwitch takes from the first data byte, ordered from
        ''' the rightmost character: two for function 1 and eight for function 2.
        ''' </summary>
        Public ArrSwitchState As Byte()
        ''' <summary>
        ''' DNArr gets the six ReadElec totals in the order their keys were added. DNKGLArr gets the
        ''' eight counters of a ReadKGLElec reply.
        ''' </summary>
        Public DNArr As New ArrayList
        Public DNKGLArr As New ArrayList
        Public TimeRateHour As Integer
        Public TimeRateMinute As Integer
        Public TimeRateNum As Integer
        ''' <summary>
        ''' Sixteen energy values from a ReadRatePara reply, each already rounded to four decimals.
        ''' </summary>
        Public RatePara(15) As Single
        ''' <summary>
        ''' ISzxPara chooses whether voltage, current and power readings use U0*Ubb and I0*Ibb.
        ''' ISzxDl makes the same choice for energy counters. Both are written to register 9 by
        ''' SetZX.
        ''' </summary>
        Public ISzxPara As Boolean = False
        Public ISzxDl As Boolean = False
        ''' <summary>
        ''' Register 10 holds Yuan in its high byte and DMDSWin in its low byte. SetYuan writes them
        ''' and ReadZX reads them.
        ''' </summary>
        Public DMDSWin As Integer
        Public Yuan As Integer
        ''' <summary>
        ''' AnRange(0) and (1) are 0/1 flags packed into one byte, AnRange(2) is a selector stored
        ''' plus one, and AnRange(3) to (8) are six 16-bit values. SetRange and DealData case 12 use
        ''' this same layout.
        ''' </summary>
        Public AnRange(8) As Integer
        ''' <summary>
        ''' Six 16-bit values from the ReadAnalog branch, stored as raw register numbers without
        ''' scaling.
        ''' </summary>
        Public AnSignal(5) As Integer
        ''' <summary>
        ''' Ten raw bytes: five registers copied in by a ReadRelay reply and sent out unchanged by
        ''' SetRelay.
        ''' </summary>
        Public Relevancy(9) As Byte
        ''' <summary>
        ''' Seventeen limits. Slots 0–1 and 16 are scaled by 100, slots 2–7 by U0, slots 8–11 by I0,
        ''' slots 12–14 by U0*I0*3, and slot 15 by 10000. SetWarnUD and DealData case 30 apply these
        ''' scales in opposite directions.
        ''' </summary>
        Public WarnUDLimit(16) As Single
    End Class
    ''' <summary>
    ''' 单个设备表地址搜索指令
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SearchSingleCmd(Addr As Integer) As Byte()
        ' Reads ten holding registers (function 3) from register 0. The reply carries 20 data
        ' bytes, which DealData decodes in its SearchData case.
        Dim arrData(5) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte
        ' Addr is the slave address. Assigning an Integer outside 0–255 to a Byte raises an
        ' OverflowException.
        arrData(0) = Addr
        arrData(1) = &H3
        arrData(2) = &H0
        arrData(3) = &H0
        arrData(4) = &H0
        arrData(5) = &HA '10

        ' Hex gives no leading zeros, so padding with "0000" and keeping four characters makes the
        ' split fixed. A checksum of &H5 becomes "0005", giving a high byte of 0 and a low byte of
        ' 5.
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ' ReDim Preserve keeps the six header bytes and adds two slots. The checksum goes in low
        ' byte first, the order Modbus RTU frames use.
        ReDim Preserve arrData(7)
        arrData(6) = LOByte
        arrData(7) = HiByte

        Return arrData
    End Function
    ''' <summary>
    ''' 读取仪表时间
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadTime(Addr As Integer) As Byte()
        ' Reads three registers from &H20. The six data bytes of the reply are decoded by DealData
        ' case 2 into Years through Seconds.
        Dim arrData(5) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte
        arrData(0) = Addr
        arrData(1) = &H3
        arrData(2) = &H0
        arrData(3) = &H20
        arrData(4) = &H0
        arrData(5) = &H3
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(7)
        arrData(6) = LOByte
        arrData(7) = HiByte

        Return arrData
    End Function
    ''' <summary>
    ''' 设置仪表时间
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetTime(Addr As Integer, Mv As ModuleValue) As Byte()
        ' Function 16 writes the same three registers that ReadTime reads. Byte 6 is the data byte
        ' count (6), and one byte per time part follows.
        Dim arrData(12) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte
        arrData(0) = Addr
        arrData(1) = 16
        arrData(2) = &H0
        arrData(3) = &H20
        arrData(4) = &H0
        arrData(5) = 3
        arrData(6) = 6
        ' Val turns the two-digit strings from DealData, such as "07", into 7. Each part must fit
        ' in one byte.
        arrData(7) = Val(Mv.Years)
        arrData(8) = Val(Mv.Months)
        arrData(9) = Val(Mv.Days)
        arrData(10) = Val(Mv.Hours)
        arrData(11) = Val(Mv.Minutes)
        arrData(12) = Val(Mv.Seconds)


        ' The checksum is computed over all thirteen bytes before the array grows to fifteen. Its
        ' low byte is placed before its high byte, as in the other builders.
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(14)
        arrData(13) = LOByte
        arrData(14) = HiByte

        Return arrData
    End Function
    ''' <summary>
    ''' 读测量数据
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadData(Addr As Integer) As Byte()
        ' Reads 38 registers from &H40. The reply's 76 data bytes make Data.Length − 9 equal 72,
        ' which DealData decodes as ReadDcs.
        Dim arrData(5) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte

        arrData(0) = Addr
        arrData(1) = &H3
        arrData(2) = &H0
        arrData(3) = &H40
        arrData(4) = &H0
        arrData(5) = &H26
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(7)
        arrData(6) = LOByte
        arrData(7) = HiByte
        Return arrData
    End Function
    ''' <summary>
    ''' 读取主机用电量 （大用电量）
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadElecQ1(Addr As Integer)
        ' Reads six registers from &H100. The 12-byte reply lands in DealData case 8, where
        ' CommandName chooses the decoder.
        Dim arrData(5) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte

        arrData(0) = Addr
        arrData(1) = &H3
        arrData(2) = &H1
        arrData(3) = &H0
        arrData(4) = &H0
        arrData(5) = &H6
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(7)
        arrData(6) = LOByte
        arrData(7) = HiByte
        Return arrData
    End Function
    ''' <summary>
    ''' 读取小用电量
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="HexStartJcq">读取用电量的起始寄存器地址 16进制字符串</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadElecQ(Addr As Integer, HexStartJcq As String)
        ' Reads 25 registers from a start given as hex text. The 50 data bytes of the reply fall
        ' into DealData case 46.
        Dim arrData(5) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte

        arrData(0) = Addr
        arrData(1) = &H3
        ' VB's string-to-number conversion accepts the &H prefix, so HexStartJcq must be four hex
        ' digits: "0430" gives &H04 and &H30.
        arrData(2) = "&H" & Left(HexStartJcq, 2)
        arrData(3) = "&H" & Right(HexStartJcq, 2)
        arrData(4) = &H0
        arrData(5) = &H19
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(7)
        arrData(6) = LOByte
        arrData(7) = HiByte
        Return arrData
    End Function
    ''' <summary>
    ''' 读取谐波畸变率
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadXJXS(Addr As Integer)
        ' Sends the same request as ReadZX, two registers from register 9. Its 4-byte reply
        ' reaches DealData case 0, which sorts it by CommandName.
        Dim arrData(5) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte

        arrData(0) = Addr
        arrData(1) = &H3
        arrData(2) = &H0
        arrData(3) = &H9
        arrData(4) = &H0
        arrData(5) = &H2
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(7)
        arrData(6) = LOByte
        arrData(7) = HiByte
        Return arrData
    End Function
    ''' <summary>
    ''' 读取最大最小量
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadMaxMin(Addr As Integer, JCQStart As String, intLen As Integer)
        ' Reads intLen registers from a hex-text start register, split into two bytes as in
        ' ReadElecQ.
        Dim arrData(5) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte

        arrData(0) = Addr
        arrData(1) = &H3
        arrData(2) = "&H" & Left(JCQStart, 2)
        arrData(3) = "&H" & Right(JCQStart, 2)
        arrData(4) = &H0
        ' Only the low count byte is set, so intLen must be 0–255. A count of 32 gives DealData
        ' case 60, and 36 gives case 68.
        arrData(5) = intLen
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(7)
        arrData(6) = LOByte
        arrData(7) = HiByte
        Return arrData
    End Function
    ''' <summary>
    ''' 读取告警状态量
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadWarn(Addr As Integer)
        ' Reads eleven registers from &HC0. The 22-byte reply is DealData case 18, and
        ' ClearYXSwitch zeroes this same block.
        Dim arrData(5) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte

        arrData(0) = Addr
        arrData(1) = &H3
        arrData(2) = &H0
        arrData(3) = &HC0
        arrData(4) = &H0
        arrData(5) = &HB
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(7)
        arrData(6) = LOByte
        arrData(7) = HiByte
        Return arrData
    End Function
    ''' <summary>
    ''' 读取开关量命令
    ''' </summary>
    ''' <param name="Addr">获取总开关量的各个减去2得到开关量序号</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadSwitch(Addr As Integer, GNM As Integer, SwitchNumber As Integer) As Byte()
        ' GNM becomes the function code; DealData decodes replies for 1 and 2. The start register
        ' is fixed at 0.
        Dim arrData(5) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte

        arrData(0) = Addr
        arrData(1) = GNM
        arrData(2) = &H0
        arrData(3) = &H0
        ' The count is split big-endian: 8 gives 0 and 8, and 300 gives 1 and 44.
        arrData(4) = CInt(SwitchNumber \ 256)
        arrData(5) = CInt(SwitchNumber Mod 256)
        ' Hands the six bytes to LocalData.AddCrc and returns its result, instead of appending the
        ' checksum inline.
        Return LocalData.AddCrc(arrData)
    End Function
    ''' <summary>
    ''' 设置开关量机构状态
    ''' </summary>
    ''' <param name="Addr">序号</param>
    ''' <param name="index">索引</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetSwitchState(Addr As Integer, index As Integer, IsOn As Boolean) As Byte()
        ' Function 5 writes one coil at index. The reply echoes function 5, so DealData tells on
        ' and off commands apart only through CommandName.
        Dim arrData(5) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte
        arrData(0) = Addr
        arrData(1) = &H5
        arrData(2) = CInt(index \ 256)
        arrData(3) = CInt(index Mod 256)
        ' Modbus encodes coil on as FF00 and off as 0000, so only byte 4 changes.
        If IsOn = True Then
            arrData(4) = &HFF
        Else
            arrData(4) = &H0
        End If
        arrData(5) = &H0
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(7)
        arrData(6) = LOByte
        arrData(7) = HiByte
        Return arrData
    End Function
    ''' <summary>
    ''' 读取小用电量
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadElec(Addr As Integer)
        ' Reads twelve registers from &HC. The 24-byte reply is DealData case 20, and SetElec with
        ' index 8 writes these same twelve registers.
        Dim arrData(5) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte

        arrData(0) = Addr
        arrData(1) = &H3
        arrData(2) = &H0
        arrData(3) = &HC
        arrData(4) = &H0
        arrData(5) = &HC
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(7)
        arrData(6) = LOByte
        arrData(7) = HiByte
        Return arrData
    End Function
    ''' <summary>
    ''' 读取开关量采集电量
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadKGLElec(Addr As Integer)
        ' Reads sixteen registers from &H50. This is eight 32-bit counters, which DealData case 28
        ' scales into DNKGLArr.
        Dim arrData(5) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte

        arrData(0) = Addr
        arrData(1) = &H3
        arrData(2) = &H0
        arrData(3) = &H50
        arrData(4) = &H0
        arrData(5) = &H10
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(7)
        arrData(6) = LOByte
        arrData(7) = HiByte
        Return arrData
    End Function
    ''' <summary>
    ''' 读取基本配置参数命令
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadPara(Addr As Integer)
        ' Reads the six registers from 3 that SetPara writes. The 12-byte reply is decoded by the
        ' case 8 branch that matches this command's name.
        Dim arrData(5) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte

        arrData(0) = Addr
        arrData(1) = &H3
        arrData(2) = &H0
        arrData(3) = &H3
        arrData(4) = &H0
        arrData(5) = &H6
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(7)
        arrData(6) = LOByte
        arrData(7) = HiByte
        Return arrData
    End Function
    ''' <summary>
    ''' 读取测量范围
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadRange(Addr As Integer)
        ' Reads the eight registers at &H430 that SetRange writes. The 16-byte reply lands in
        ' DealData case 12.
        Dim arrData(5) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte

        arrData(0) = Addr
        arrData(1) = &H3
        arrData(2) = &H4
        arrData(3) = &H30
        arrData(4) = &H0
        arrData(5) = &H8
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(7)
        arrData(6) = LOByte
        arrData(7) = HiByte
        Return arrData
    End Function
    ''' <summary>
    ''' 读取模拟量测量范围
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadAnRange(Addr As Integer)
        ' Reads six registers from &H43A. A 12-byte reply also lands in DealData case 8, so
        ' CommandName decides how it is decoded.
        Dim arrData(5) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte

        arrData(0) = Addr
        arrData(1) = &H3
        arrData(2) = &H4
        arrData(3) = &H3A
        arrData(4) = &H0
        arrData(5) = &H6
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(7)
        arrData(6) = LOByte
        arrData(7) = HiByte
        Return arrData
    End Function
    ''' <summary>
    ''' 设置基本参数
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="Mv">超量程倍数  电压变比  电流变比</param>
    ''' <returns></returns>
    ''' <remarks> A路电流方向 B路电流方向 C路电流方向
    ''' </remarks>
    Public Function SetPara(Addr As Integer, Mv As ModuleValue)
        ' Function 16 writes six registers from 3 with a 12-byte payload. Data byte k sits at
        ' arrData(7 + k), and DealData reads it back from a ReadPara reply at Data(3 + k).
        Dim arrData(18) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte
        arrData(0) = Addr
        arrData(1) = &H10
        arrData(2) = &H0
        arrData(3) = &H3
        arrData(4) = &H0
        arrData(5) = &H6
        arrData(6) = &HC '12
        ' Mv.Addr is the address written into the device's register, while Addr is the address the
        ' frame is sent to, so the two may differ.
        arrData(7) = Mv.Addr
        Dim strTemp As String
        ' The high hex digit comes from two characters of Seting485 followed by "00" through
        ' BCDToHex. The low digit is Btl485 + 3: Btl485 = 1 writes 4, which DealData reads as
        ' "0100" and maps back to 1.
        strTemp = Right(LocalData.Bin(Mv.Seting485, ""), 2) & "00"
        strTemp = LocalData.BCDToHex(strTemp)
        strTemp = strTemp & Trim(Str(Mv.Btl485 + 3)) '波特率 需加三
        arrData(8) = Val("&H" & strTemp & "&")
        ' Ratios go in big-endian: Ubb = 1000 gives 3 and 232.
        arrData(9) = CInt(Mv.Ubb \ 256)
        arrData(10) = CInt(Mv.Ubb Mod 256)
        arrData(11) = CInt(Mv.Ibb \ 256)
        arrData(12) = CInt(Mv.Ibb Mod 256)
        strTemp = ""
        ' Builds "0" followed by the C, B and A characters, using "0" when the flag is true. The
        ' result becomes data byte 7, which DealData reads back from Data(10) with the same
        ' positions.
        If Mv.ICfx Then
            strTemp = strTemp & "0"
        Else
            strTemp = strTemp & "1"
        End If
        If Mv.IBfx Then
            strTemp = strTemp & "0"
        Else
            strTemp = strTemp & "1"
        End If
        If Mv.IAfx Then
            strTemp = strTemp & "0"
        Else
            strTemp = strTemp & "1"
        End If
        strTemp = "0" & strTemp
        strTemp = LocalData.BCDToHex(strTemp)
        arrData(14) = Val("&H" & strTemp & "&")
        arrData(15) = CByte(Mv.BgLightTime)
        arrData(16) = &H0
        arrData(17) = CByte(Mv.CrcTime)
        ' "V1.00" gives Mid "1.00", which becomes 100. "V01.00" gives "01.0", which also becomes
        ' 100. DealData turns 100 back into "V1.00".
        arrData(18) = CDbl(Mid(Mv.Version, 2, 4)) * 100


        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(20)
        arrData(19) = LOByte
        arrData(20) = HiByte
        Return arrData

    End Function
    ''' <summary>
    ''' 设置测量范围
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="Mv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetRange(Addr As Integer, Mv As ModuleValue)
        ' Function &HA4 writes eight registers at &H430 with 16 data bytes. The reply is
        ' recognised in DealData by that function code and register.
        Dim arrData(22) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte
        arrData(0) = Addr
        arrData(1) = &HA4 '164
        arrData(2) = &H4
        arrData(3) = &H30
        arrData(4) = &H0
        arrData(5) = &H8
        arrData(6) = &H10
        arrData(7) = &H0
        ' The flags byte is &H38 when AnRange(0) is 1, plus 7 when AnRange(1) is 1. DealData case
        ' 12 recovers &H3F as 1 and 1, and 7 as 0 and 1.
        If Mv.AnRange(0) = 1 Then arrData(8) = &H38
        If Mv.AnRange(1) = 1 Then arrData(8) = arrData(8) + 7
        arrData(9) = &H0
        ' The selector is stored plus one. DealData takes it Mod 9 and subtracts one, so 2 goes
        ' out as 3 and comes back as 2.
        arrData(10) = Mv.AnRange(2) + 1
        Dim I As Integer
        ' AnRange(3) to (8) fill registers 2 to 7 big-endian, at byte offsets 11 + 2I and 12 + 2I.
        For I = 0 To 5
            arrData(11 + I * 2) = CInt(Mv.AnRange(I + 3) \ 256)
            arrData(12 + I * 2) = CInt(Mv.AnRange(I + 3) Mod 256)
        Next

        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(24)
        arrData(23) = LOByte
        arrData(24) = HiByte
        Return arrData


    End Function
    ''' <summary>
    ''' 读直显功能
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadZX(Addr As Integer)
        ' Reads registers 9 and 10. Register 9 holds the ISzxPara and ISzxDl bytes that SetZX
        ' writes, and register 10 holds the Yuan and DMDSWin bytes that SetYuan writes.
        Dim arrData(5) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte

        arrData(0) = Addr
        arrData(1) = &H3
        arrData(2) = &H0
        arrData(3) = 9
        arrData(4) = &H0
        arrData(5) = &H2
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(7)
        arrData(6) = LOByte
        arrData(7) = HiByte
        Return arrData
    End Function
    ''' <summary>
    ''' 设置直显功能
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="Mv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetZX(Addr As Integer, Mv As ModuleValue)
        ' Function 6 writes register 9 alone, with ISzxPara as 1/0 in the high byte and ISzxDl in
        ' the low byte. DealData recognises the echo by register "0009".
        Dim arrData(5) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte

        arrData(0) = Addr
        arrData(1) = 6
        arrData(2) = 0
        arrData(3) = 9

        If Mv.ISzxPara Then
            arrData(4) = 1
        Else
            arrData(4) = 0
        End If
        If Mv.ISzxDl Then
            arrData(5) = 1
        Else
            arrData(5) = 0
        End If
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(7)
        arrData(6) = LOByte
        arrData(7) = HiByte
        Return arrData
    End Function
    ''' <summary>
    ''' 设置量程
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="Mv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetYuan(Addr As Integer, Mv As ModuleValue)
        ' Function 6 writes register 10 with Yuan as the high byte and DMDSWin as the low byte, so
        ' each must fit in 0–255. The echo is matched by register "000A".
        Dim arrData(5) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte

        arrData(0) = Addr
        arrData(1) = 6
        arrData(2) = 0
        arrData(3) = 10
        arrData(4) = Mv.Yuan
        arrData(5) = Mv.DMDSWin

        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(7)
        arrData(6) = LOByte
        arrData(7) = HiByte
        Return arrData
    End Function
    ''' <summary>
    ''' 设置开关量采集
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="Mv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetKGL(Addr As Integer, Mv As ModuleValue)
        ' Writes four registers from &H18, which is two pairs of a 0/1 flag register followed by a
        ' 16-bit value from JDQMCData slots 2 and 3.
        Dim arrData(14) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte

        arrData(0) = Addr
        arrData(1) = &H10
        arrData(2) = &H0
        arrData(3) = &H18
        arrData(4) = &H0
        arrData(5) = &H4
        arrData(6) = &H8
        arrData(7) = 0
        If Mv.JDQMC(2) = False Then
            arrData(8) = 0
        End If
        If Mv.JDQMC(2) = True Then
            arrData(8) = 1
        End If
        ' The string is converted to a number for \ and Mod: "1000" gives 3 and 232.
        arrData(9) = Mv.JDQMCData(2) \ 256
        arrData(10) = Mv.JDQMCData(2) Mod 256
        arrData(11) = 0
        If Mv.JDQMC(3) = False Then
            arrData(12) = 0
        End If
        If Mv.JDQMC(3) = True Then
            arrData(12) = 1
        End If
        arrData(13) = Mv.JDQMCData(3) \ 256
        arrData(14) = Mv.JDQMCData(3) Mod 256

        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(16)
        arrData(15) = LOByte
        arrData(16) = HiByte
        Return arrData
    End Function

    ''' <summary>
    ''' 设置电量
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="Mv"></param>
    ''' <param name="Index">8 主机用电量 其他模块的序号</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetElec(Addr As Integer, Mv As ModuleValue, Index As Integer)
        ' Two request shapes, chosen by Index. Index 8 sends the full energy block from
        ' SetElecStr, and any other index writes zeros to one two-register slot.
        Dim arrData() As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte
        Dim I As Integer
        ' Uses function &H57 on the twelve registers from &HC that ReadElec reads. DealData maps
        ' an &H57 echo at "000C" to SetElec.
        If Index = 8 Then
            ReDim arrData(30)
            arrData(0) = Addr
            arrData(1) = &H57
            arrData(2) = &H0
            arrData(3) = &HC
            arrData(4) = &H0
            arrData(5) = &HC
            arrData(6) = &H18
            For I = 0 To 24 - 1
                arrData(I + 7) = "&H" & Mid(Mv.SetElecStr, 2 * I + 1, 2)
            Next


            crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
            HiByte = Val("&H" & crcStr.Substring(0, 2))
            LOByte = Val("&H" & crcStr.Substring(2, 2))
            ReDim Preserve arrData(32)
            arrData(31) = LOByte
            arrData(32) = HiByte
        Else
            ReDim arrData(10)
            arrData(0) = Addr
            arrData(1) = &H10
            arrData(2) = &H0
            ' The slot register is 32 + 2·Index, so Index 3 gives 38 (&H26). Only the low byte is
            ' set, so the result must stay below 256.
            arrData(3) = 32 + Index * 2
            arrData(4) = &H0
            arrData(5) = &H2
            arrData(6) = &H4
            arrData(7) = &H0
            arrData(8) = &H0
            arrData(9) = &H0
            arrData(10) = &H0
            crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
            HiByte = Val("&H" & crcStr.Substring(0, 2))
            LOByte = Val("&H" & crcStr.Substring(2, 2))
            ReDim Preserve arrData(12)
            arrData(11) = LOByte
            arrData(12) = HiByte
        End If
        Return arrData
    End Function
    ''' <summary>
    ''' 清电量
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="HexStartJcq">清电量的起始寄存器地址</param>
    ''' <param name="NumJcq">清电量的寄存器数量</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ClearElec(Addr As Integer, HexStartJcq As String, NumJcq As Integer)
        ' The array is sized to seven header bytes plus 2·NumJcq zero data bytes. NumJcq must stay
        ' below 128 so that the byte count at index 6 fits in a Byte.
        Dim arrData(6 + NumJcq * 2) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte
        arrData(0) = Addr
        arrData(1) = &H10
        arrData(2) = Val("&H" & Left(HexStartJcq, 2) & "&")
        arrData(3) = Val("&H" & Right(HexStartJcq, 2) & "&")
        Dim strTemp As String

        ' The register count is padded to four hex digits and split: 12 gives "000C", then 0 and
        ' 12.
        strTemp = Right("000" & Hex(NumJcq), 4)
        arrData(4) = Val("&H" & Left(strTemp, 2) & "&")
        arrData(5) = Val("&H" & Right(strTemp, 2) & "&")
        arrData(6) = NumJcq * 2
        Dim I As Integer
        For I = 0 To NumJcq * 2 - 1
            arrData(I + 7) = 0
        Next
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ' The checksum follows the data at indices 7 + 2N and 8 + 2N. With N = 12 the frame is 33
        ' bytes.
        ReDim Preserve arrData(8 + NumJcq * 2)
        arrData(7 + NumJcq * 2) = LOByte
        arrData(8 + NumJcq * 2) = HiByte
        Return arrData
    End Function
    ''' <summary>
    ''' ClearYXSwitch
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ClearYXSwitch(Addr As Integer)
        ' Writes eleven zero registers (22 bytes) at 192 = &HC0, the block that ReadWarn reads.
        ' DealData maps the echo "00C0" to ClearYXSwitch.
        Dim arrData(28) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte

        arrData(0) = Addr
        arrData(1) = 16 '&H10
        arrData(2) = 0
        arrData(3) = 192
        arrData(4) = 0
        arrData(5) = 11
        arrData(6) = 22
        Dim I As Integer
        For I = 0 To 21
            arrData(I + 7) = 0
        Next
        'CRC校验
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(30)
        arrData(29) = LOByte
        arrData(30) = HiByte
        Return arrData



    End Function
    ''' <summary>
    ''' 读取告警设置
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadWarnSet(Addr As Integer)
        ' Reads 31 registers from &H30, whose reply carries 62 data bytes.
        Dim arrData(5) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte

        arrData(0) = Addr
        arrData(1) = &H3
        arrData(2) = &H0
        arrData(3) = &H30
        arrData(4) = &H0
        arrData(5) = &H1F
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(7)
        arrData(6) = LOByte
        arrData(7) = HiByte
        Return arrData
    End Function
    ''' <summary>
    ''' 读取时段费率
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="Index"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadTimeRate(Addr As Integer, Index As Integer) As Byte()
        ' Reads the two registers of time-rate slot Index. The 4-byte reply reaches DealData case
        ' 0 and is decoded as ReadTimeRate unless CommandName names the ZX read.
        Dim arrData(5) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte

        arrData(0) = Addr
        arrData(1) = &H3
        ' The slot register is 928 + 2·Index: Index 0 gives &H3A0, which pads to "03A0" and splits
        ' into &H03 and &HA0. Index 13 gives &H3BA, the last address DealData accepts as a
        ' SetTimeRate echo.
        arrData(2) = "&H" & Left(Right("000" & Hex(928 + Index * 2), 4), 2)
        arrData(3) = "&H" & Right(Right("000" & Hex(928 + Index * 2), 4), 2)
        arrData(4) = &H0
        arrData(5) = &H2
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(7)
        arrData(6) = LOByte
        arrData(7) = HiByte
        Return arrData
    End Function
    ''' <summary>
    ''' 设置时段费率
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="Mv"></param>
    ''' <param name="Index"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetTimeRate(Addr As Integer, Mv As ModuleValue, Index As Integer)
        ' Writes one slot's two registers: hour and minute, then 0 and TimeRateNum + 1. DealData
        ' subtracts the one again when it reads the slot back.
        Dim arrData(10) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte
        arrData(0) = Addr
        arrData(1) = &H10 '16
        arrData(2) = "&H" & Left(Right("000" & Hex(928 + Index * 2), 4), 2)
        arrData(3) = "&H" & Right(Right("000" & Hex(928 + Index * 2), 4), 2)
        arrData(4) = &H0
        arrData(5) = &H2
        arrData(6) = 4
        arrData(7) = Mv.TimeRateHour
        arrData(8) = Mv.TimeRateMinute
        arrData(9) = &H0
        arrData(10) = Mv.TimeRateNum + 1
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(12)
        arrData(11) = LOByte
        arrData(12) = HiByte
        Return arrData
    End Function
    ''' <summary>
    '''读取费率电量 
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadRatePara(Addr As Integer) As Byte()
        ' Reads 32 registers from &H400. The 64-byte reply is DealData case 60, which uses the
        ' rate branch only when CommandName is one of its two rate names.
        Dim arrData(5) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte

        arrData(0) = Addr
        arrData(1) = &H3
        arrData(2) = &H4
        arrData(3) = &H0
        arrData(4) = &H0
        arrData(5) = &H20
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(7)
        arrData(6) = LOByte
        arrData(7) = HiByte
        Return arrData
    End Function
    ''' <summary>
    '''设置费率电量 
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetRatePara(Addr As Integer)
        ' Zeroes the same 32 registers (64 bytes) that ReadRatePara reads. DealData maps the echo
        ' "0400" to SetRatePara.
        Dim arrData(70) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte

        arrData(0) = Addr
        arrData(1) = &H10
        arrData(2) = &H4
        arrData(3) = &H0
        arrData(4) = &H0
        arrData(5) = &H20
        arrData(6) = &H40
        Dim I As Integer
        For I = 0 To 63
            arrData(I + 7) = 0
        Next
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(72)
        arrData(71) = LOByte
        arrData(72) = HiByte
        Return arrData
    End Function
    ''' <summary>
    ''' 处理开关量
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <param name="gnm"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DealReadSwitch(Data As Byte(), gnm As Integer) As Byte()
        ' Turns the first data byte of a function 1 or 2 reply into one Byte per character, read
        ' from the right, of the joined ZHuanHuan text of its two hex digits.
        Dim I As Integer, J As Integer, LNum As Integer
        Dim MinLen As Integer
        ' Function 1 keeps two entries and function 2 keeps eight. Any other gnm leaves MinLen at
        ' 0, so TmpArr is declared with upper bound −1 and comes back empty.
        If gnm = 1 Then
            MinLen = 2
        ElseIf gnm = 2 Then
            MinLen = 8
        End If
        LNum = 6
        Dim Str1 As String = "", Str2 As String = ""
        Dim TmpArr(MinLen - 1) As Byte
        J = UBound(Data) + 1
        ' Only Data(3) is read. Its two hex digits are converted separately and joined high digit
        ' first.
        Str1 = Right("0" & Hex(Data(3)), 2)
        Str2 = LocalData.ZHuanHuan(Left(Str1, 1)) & LocalData.ZHuanHuan(Right(Str1, 1))
        J = Len(Str2)
        ' Mid(Str2, J − I, 1) walks backwards, so TmpArr(0) holds the last character and TmpArr(1)
        ' the one before it.
        For I = 0 To MinLen - 1
            TmpArr(I) = Val(Mid(Str2, J - I, 1))
        Next
        Return TmpArr
    End Function
    '清最大最小
    Public Function ClearMaxOrMin(Addr As Integer, StartJCQ As String) As Object
        ' Writes 34 zero registers (68 bytes at indices 7–74) from StartJCQ. The echoes DealData
        ' accepts, 0300, 0322, 0344 and 0366, are 34 registers apart, so each call clears one
        ' whole block.
        Dim arrData(74) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte
        arrData(0) = Addr
        arrData(1) = 16 '&H10
        arrData(2) = Val("&H" & Left(StartJCQ, 2) & "&")
        arrData(3) = Val("&H" & Right(StartJCQ, 2) & "&")
        arrData(4) = 0
        arrData(5) = &H22 '34
        arrData(6) = &H44 '68
        crcStr = Right("0000" & Hex(LocalData.CRC(arrData)), 4)
        HiByte = Val("&H" & crcStr.Substring(0, 2))
        LOByte = Val("&H" & crcStr.Substring(2, 2))
        ReDim Preserve arrData(76)
        arrData(75) = LOByte
        arrData(76) = HiByte
        Return arrData
    End Function
    '读取继电器信息
    Public Function ReadRelay(Addr As Integer, StartJCQ As String) As Byte()
        ' Reads five registers from StartJCQ. The 10-byte reply is DealData case 6, which copies
        ' it into Relevancy.
        Dim arrData(5) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte

        arrData(0) = Addr
        arrData(1) = &H3
        arrData(2) = "&H" & Left(StartJCQ, 2)
        arrData(3) = "&H" & Right(StartJCQ, 2)
        arrData(4) = &H0
        arrData(5) = &H5

        Return LocalData.AddCrc(arrData)
    End Function
    '设置继电器信息
    Public Function SetRelay(Addr As Integer, StartJCQ As String, mv As ModuleValue) As Byte()
        ' Writes five registers from StartJCQ with a payload of 10 bytes. DealData maps echoes at
        ' "002A" and "002F" to SetRelay.
        Dim arrData(16) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte
        arrData(0) = Addr
        arrData(1) = &H10 '16
        arrData(2) = "&H" & Left(StartJCQ, 2)
        arrData(3) = "&H" & Right(StartJCQ, 2)
        arrData(4) = &H0
        arrData(5) = &H5
        arrData(6) = &HA
        ' Copies exactly ten bytes, which is the full size of Relevancy, into indices 7–16.
        Array.Copy(mv.Relevancy, 0, arrData, 7, 10)

        Return LocalData.AddCrc(arrData)


    End Function
    '读取报警上下限
    Public Function ReadWarnUD(Addr As Integer, StartJCQ As String) As Byte()
        ' Reads seventeen registers. The 34-byte reply is DealData case 30, which reverses the
        ' scaling applied in SetWarnUD.
        Dim arrData(5) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte

        arrData(0) = Addr
        arrData(1) = &H3
        arrData(2) = "&H" & Left(StartJCQ, 2)
        arrData(3) = "&H" & Right(StartJCQ, 2)
        arrData(4) = &H0
        arrData(5) = &H11

        Return LocalData.AddCrc(arrData)


    End Function
    '设置报警上下限
    Public Function SetWarnUD(Addr As Integer, StartJCQ As String, U0 As Integer, I0 As Integer, mv As ModuleValue) As Byte()
        Dim arrData(40) As Byte, crcStr As String, strCRC As Byte
        Dim HiByte As Byte, LOByte As Byte
        arrData(0) = Addr
        arrData(1) = &H10 '16
        arrData(2) = "&H" & Left(StartJCQ, 2)
        arrData(3) = "&H" & Right(StartJCQ, 2)
        arrData(4) = &H0
        arrData(5) = &H11 '17
        arrData(6) = &H22 '34
        Dim I As Integer
        For I = 0 To 1
            ' Slots 0 and 1 are multiplied by 100: 50.5 gives 5050, which splits into 19 and 186.
            arrData(7 + I * 2) = mv.WarnUDLimit(I) * 100 \ 256
            arrData(8 + I * 2) = mv.WarnUDLimit(I) * 100 Mod 256
        Next
        For I = 2 To 7
            ' Voltage slots are divided by U0 after scaling by 10000: 275 with U0 = 250 gives
            ' 11000, which splits into 42 and 248. DealData turns 11000 back into 275.
            arrData(7 + I * 2) = mv.WarnUDLimit(I) * 10000 / U0 \ 256
            arrData(8 + I * 2) = mv.WarnUDLimit(I) * 10000 / U0 Mod 256
        Next
        For I = 8 To 11
            ' Current slots use I0 in the same way: 6 with I0 = 5 gives 12000, which splits into
            ' 46 and 224.
            arrData(7 + I * 2) = mv.WarnUDLimit(I) * 10000 / I0 \ 256
            arrData(8 + I * 2) = mv.WarnUDLimit(I) * 10000 / I0 Mod 256
        Next
        For I = 12 To 14
            ' Power slots are divided by U0·I0·3: 3750 with U0 = 250 and I0 = 5 gives 10000, and
            ' DealData multiplies it back to 3750.
            arrData(7 + I * 2) = mv.WarnUDLimit(I) * 10000 / U0 / I0 / 3 \ 256 'P总
            arrData(8 + I * 2) = mv.WarnUDLimit(I) * 10000 / U0 / I0 / 3 Mod 256 'P总
        Next
        For I = 15 To 15
            ' Slot 15 is stored as value × 10000 and slot 16 as value × 100. Neither depends on U0
            ' or I0.
            arrData(7 + I * 2) = mv.WarnUDLimit(I) * 10000 \ 256 'Gl
            arrData(8 + I * 2) = mv.WarnUDLimit(I) * 10000 Mod 256 'Gl
        Next
        For I = 16 To 16
            arrData(7 + I * 2) = mv.WarnUDLimit(I) * 100 \ 256 'Hz
            arrData(8 + I * 2) = mv.WarnUDLimit(I) * 100 Mod 256 'Hz
        Next
        Return LocalData.AddCrc(arrData)
    End Function
    ''' <summary>
    ''' Decodes one reply into a new ModuleValue. It returns Nothing when JudgeCheck rejects the
    ''' frame or the function code is not 1, 2, 3, 5, 6, 16, &amp;H57 or &amp;HA4. For writes, it
    ''' only sets DataType from the echoed start register.
    ''' </summary>
    Public Function DealData(Data As Byte(), U0 As Integer, I0 As Integer, Ubb As Integer, Ibb As Integer, ISzxPara As Boolean, ISzxDl As Boolean) As ModuleValue
        Dim Mv As New ModuleValue, Temp As Single
        Dim P0 As Single
        Dim Vhash As New Dictionary(Of String, String)
        ' J is a Long equal to 1. Multiplying by it first makes the byte arithmetic run in Long.
        ' Without it, a first byte of 200 times 16777216 would exceed the Integer range and
        ' overflow.
        Dim I As Integer, J As Long = 1
        Dim U1 As Long = 0
        Dim I1 As Long = 0
        Dim Str1 As String = ""
        Dim Arr1 As New ArrayList
        J = 1
        Dim Str2 As String, Str3 As String, Str4 As String, Str5 As String
        ' Every decoder below indexes Data directly, so the frame must be long enough for the case
        ' that its length selects.
        If LocalData.JudgeCheck(Data) Then
            '无需转换的命令
            If Data(1) = 1 Then
                Mv.DataType = CommandType.ReadJDQOut
                Mv.ArrSwitchState = DealReadSwitch(Data, 1)
            ElseIf Data(1) = 2 Then
                Mv.DataType = CommandType.ReadSwitchIn
                Mv.ArrSwitchState = DealReadSwitch(Data, 2)
            ElseIf Data(1) = 5 Then
                ' A function 5 echo looks the same for both coil commands, so the trimmed
                ' CommandName decides which type to report.
                If LocalData.CommandName.Trim = "设置开关" Then
                    Mv.DataType = CommandType.SetSwitchout
                Else
                    Mv.DataType = CommandType.SetJDQOUT
                End If
            ElseIf Data(1) = 3 Then
                ' A read reply is the address, the function code, a byte count, the data and two
                ' checksum bytes, so Data.Length − 9 is the data byte count minus four. ReadData's
                ' 76 data bytes give 72. A length that matches no case returns Mv with DataType
                ' left at 0.
                Select Case Data.Length - 9
                    ' Four data bytes: the ZX read takes registers 9–10, and every other
                    ' two-register read is decoded as a time-rate slot.
                    Case 0
                        If LocalData.CommandName = "读取电量直显功能" Then
                            Mv.DataType = CommandType.ReadZX
                            Str1 = ""
                            Str2 = ""
                            If Data(3) = 1 Then ' 电压电流电量放大倍数设置
                                Mv.ISzxPara = True
                            Else
                                Mv.ISzxPara = False
                            End If
                            If Data(4) = 1 Then
                                Mv.ISzxDl = True
                            Else
                                Mv.ISzxDl = False
                            End If
                            Mv.Yuan = Data(5)
                            Mv.DMDSWin = Data(6)
                        Else
                            Mv.DataType = CommandType.ReadTimeRate
                            Mv.TimeRateHour = Data(3)
                            Mv.TimeRateMinute = Data(4)
                            ' Undoes the +1 that SetTimeRate adds, so a stored 3 becomes 2.
                            Mv.TimeRateNum = Data(6) - 1
                        End If
                    ' Six data bytes, one per time part from year to second.
                    Case 2
                        Mv.DataType = CommandType.ReadTime
                        ' Format pads each byte to two digits, so 7 becomes "07", the form SetTime
                        ' reads back with Val.
                        Mv.Years = Format(Data(3), "00")
                        Mv.Months = Format(Data(4), "00")
                        Mv.Days = Format(Data(5), "00")
                        Mv.Hours = Format(Data(6), "00")
                        Mv.Minutes = Format(Data(7), "00")
                        Mv.Seconds = Format(Data(8), "00")
                    ' Ten data bytes from ReadRelay, copied unchanged.
                    Case 6
                        Mv.DataType = CommandType.ReadRelay
                        Array.Copy(Data, 3, Mv.Relevancy, 0, 10)
                    ' Twelve data bytes are shared by three reads. CommandName chooses the
                    ' parameter or harmonic decoder, and every other 12-byte reply is treated as
                    ' six analog values.
                    Case 8
                        If LocalData.CommandName = "读取基本配置参数" Then
                            Mv.DataType = CommandType.ReadPara
                            Mv.Addr = Data(3)
                            ' The byte's text is split by position: the left two characters give
                            ' Seting485 and the right four give Btl485. A right part outside
                            ' 0011–0111 leaves Btl485 at 0.
                            Str1 = Right(LocalData.Bin(Data(4), ""), 8)
                            Select Case Left(Str1, 2)
                                Case "00"
                                    Mv.Seting485 = 0
                                Case "01"
                                    Mv.Seting485 = 1
                                Case "10"
                                    Mv.Seting485 = 2
                                Case "11"
                                    Mv.Seting485 = 3
                            End Select
                            Select Case Right(Str1, 4)
                                Case "0011"
                                    Mv.Btl485 = 0
                                Case "0100"
                                    Mv.Btl485 = 1
                                Case "0101"
                                    Mv.Btl485 = 2
                                Case "0110"
                                    Mv.Btl485 = 3
                                Case "0111"
                                    Mv.Btl485 = 4
                            End Select
                            ' Ubb and Ibb are the 16-bit values in data bytes 2–5, the same bytes
                            ' SetPara writes them to.
                            Mv.Ubb = Data(5) * 256 + Data(6)
                            Mv.Ibb = Data(7) * 256 + Data(8)
                            ' Only the low hex digit of data byte 7 is converted. Characters 4, 3
                            ' and 2 give A, B and C, the reverse of the order SetPara builds them
                            ' in.
                            Str1 = Right("0" & Hex(Data(10)), 1)
                            Str1 = LocalData.ZHuanHuan(Str1)
                            If Mid(Str1, 4, 1) = "0" Then
                                Mv.IAfx = True
                            Else
                                Mv.IAfx = False
                            End If
                            If Mid(Str1, 3, 1) = "0" Then
                                Mv.IBfx = True
                            Else
                                Mv.IBfx = False
                            End If
                            If Mid(Str1, 2, 1) = "0" Then
                                Mv.ICfx = True
                            Else
                                Mv.ICfx = False
                            End If
                            Mv.BgLightTime = Data(11)
                            Mv.CrcTime = CStr(Data(13))
                            ' A stored 100 becomes "V" & Format(1, ".00"), which is "V1.00".
                            Mv.Version = "V" & Format(Data(14) / 100, ".00")
                        ElseIf LocalData.CommandName = "读取总谐波畸变率" Then
                            Mv.DataType = CommandType.ReadXBHYL
                            Dim ArrL As New ArrayList
                            For I = 0 To 5
                                ' Each register is taken in hundredths: 345 gives 3.45, formatted
                                ' as "03.450%".
                                ArrL.Add(Format((Data(I * 2 + 3) * 256 + Data(I * 2 + 4)) / 100, "00.000") & "%")
                            Next
                            Mv.VIHYL = ArrL
                        Else
                            Mv.DataType = CommandType.ReadAnalog
                            For I = 0 To 5
                                Mv.AnSignal(I) = Data(3 + I * 2) * 256 + Data(4 + I * 2)
                            Next
                        End If
                    ' Sixteen data bytes from the &H430 block, laid out as SetRange writes them.
                    Case 12
                        Mv.DataType = CommandType.ReadAnRange
                        Dim RangeByte As Byte
                        ' And 63 keeps the low six bits. Int(/32) is 1 only when bit 5 is set, and
                        ' And 1 tests bit 0: 56 gives 1 and 0.
                        RangeByte = Data(4) And CByte(0 + 63)
                        Mv.AnRange(0) = Int(RangeByte / 32)
                        Mv.AnRange(1) = RangeByte And CByte(0 + 1)
                        ' Undoes SetRange's +1: a stored 3 gives 3 Mod 9 − 1 = 2.
                        RangeByte = Data(6) Mod 9
                        Mv.AnRange(2) = RangeByte - 1
                        For I = 0 To 5
                            Mv.AnRange(I + 3) = (Data(7 + I * 2) * 256 + Data(8 + I * 2))
                        Next
                    ' Twenty data bytes, the ten registers read by SearchSingleCmd.
                    Case 16
                        Mv.DataType = CommandType.SearchData
                        Mv.Addr = Data(0)
                        ' The first byte is not padded but the second is: &HE8 and &H01 give
                        ' "E801". A first byte below 16 yields three characters, which fall to the
                        ' "EX" & code branch.
                        Str1 = Trim(Hex(Data(3)) & Right("0" & Hex(Data(4)), 2))
                        Select Case Str1
                            Case Is = "E800"
                                Mv.ModType = "EX8标准型"
                            Case Is = "E801"
                                Mv.ModType = "EX8增强型"
                            Case Is = "8610"
                                Mv.ModType = "电力监控仪表"
                            Case Else
                                Mv.ModType = "EX" & Str1
                        End Select
                        ' Registers 1 and 2 give U0 and I0 tenths: bytes 0 and 250 give 250. I0 is
                        ' divided by 10 and stored as an Integer with half-even rounding, so 50
                        ' gives 5, 45 gives 4 and 55 gives 6.
                        Mv.U0 = J * Data(5) * 256 + Data(6)
                        Mv.I0 = (J * Data(7) * 256 + Data(8)) / 10
                        Str1 = ""
                        ' The version is the low byte of register 8 in hundredths, as ReadPara
                        ' reads it: 100 gives "0100", so V01.00.
                        Str1 = Format(Data(20), "0000")
                        If Str1 = "0100" Then
                            Mv.Version = "V01.00"
                        Else
                            Mv.Version = "V" & Left(Right("0000" & Str1, 4), 2) & "." & Right(Right("0000" & Str1, 4), 2)
                        End If

                        ' Registers 4 and 5 hold the same ratios that ReadPara reads from its own
                        ' block.
                        Mv.Ubb = J * Data(11) * 256 + Data(12)
                        Mv.Ibb = J * Data(13) * 256 + Data(14)
                        ' Register 9's two bytes hold the same flags that ReadZX and SetZX use.
                        If Data(21) = 1 Then ' 电压电流电量放大倍数设置
                            Mv.ISzxPara = True
                        Else
                            Mv.ISzxPara = False
                        End If
                        If Data(22) = 1 Then
                            Mv.ISzxDl = True
                        Else
                            Mv.ISzxDl = False
                        End If
                    ' Twenty-two data bytes from ReadWarn. Each Warn string joins the ZHuanHuan
                    ' text of the hex digits of selected bytes, high digit first.
                    Case 18
                        Mv.DataType = CommandType.ReadWarn
                        Str1 = Right("0" & Hex(Data(4)), 2)
                        Str2 = LocalData.ZHuanHuan(Left(Str1, 1)) & LocalData.ZHuanHuan(Right(Str1, 1))
                        Mv.Warn(0) = Str2
                        Str1 = Right("0" & Hex(Data(5)), 2)
                        Str2 = LocalData.ZHuanHuan(Left(Str1, 1)) & LocalData.ZHuanHuan(Right(Str1, 1))
                        Mv.Warn(0) = Mv.Warn(0) & Str2
                        Str1 = Right("0" & Hex(Data(6)), 2)
                        Str2 = LocalData.ZHuanHuan(Left(Str1, 1)) & LocalData.ZHuanHuan(Right(Str1, 1))
                        Mv.Warn(0) = Mv.Warn(0) & Str2
                        Str1 = Right("0" & Hex(Data(10)), 2)
                        Str2 = LocalData.ZHuanHuan(Left(Str1, 1)) & LocalData.ZHuanHuan(Right(Str1, 1))
                        Mv.Warn(1) = Str2
                        Str1 = Right("0" & Hex(Data(11)), 2)
                        Str2 = LocalData.ZHuanHuan(Left(Str1, 1)) & LocalData.ZHuanHuan(Right(Str1, 1))
                        Mv.Warn(1) = Mv.Warn(1) & Str2
                        Str1 = Right("0" & Hex(Data(12)), 2)
                        Str2 = LocalData.ZHuanHuan(Left(Str1, 1)) & LocalData.ZHuanHuan(Right(Str1, 1))
                        Mv.Warn(1) = Mv.Warn(1) & Str2
                        ' Warn(2) and Warn(3) begin with one character, the third of the low-digit
                        ' text of Data(15) or Data(21), followed by three whole bytes.
                        Str1 = Right("0" & Hex(Data(15)), 2)
                        Str2 = LocalData.ZHuanHuan(Right(Str1, 1))
                        Str2 = Mid(Str2, 3, 1)
                        Mv.Warn(2) = Str2
                        Str1 = Right("0" & Hex(Data(16)), 2)
                        Str2 = LocalData.ZHuanHuan(Left(Str1, 1)) & LocalData.ZHuanHuan(Right(Str1, 1))
                        Mv.Warn(2) = Mv.Warn(2) & Str2
                        Str1 = Right("0" & Hex(Data(17)), 2)
                        Str2 = LocalData.ZHuanHuan(Left(Str1, 1)) & LocalData.ZHuanHuan(Right(Str1, 1))
                        Mv.Warn(2) = Mv.Warn(2) & Str2
                        Str1 = Right("0" & Hex(Data(18)), 2)
                        Str2 = LocalData.ZHuanHuan(Left(Str1, 1)) & LocalData.ZHuanHuan(Right(Str1, 1))
                        Mv.Warn(2) = Mv.Warn(2) & Str2
                        Str1 = Right("0" & Hex(Data(21)), 2)
                        Str2 = LocalData.ZHuanHuan(Right(Str1, 1))
                        Str2 = Mid(Str2, 3, 1)
                        Mv.Warn(3) = Str2
                        Str1 = Right("0" & Hex(Data(22)), 2)
                        Str2 = LocalData.ZHuanHuan(Left(Str1, 1)) & LocalData.ZHuanHuan(Right(Str1, 1))
                        Mv.Warn(3) = Mv.Warn(3) & Str2
                        Str1 = Right("0" & Hex(Data(23)), 2)
                        Str2 = LocalData.ZHuanHuan(Left(Str1, 1)) & LocalData.ZHuanHuan(Right(Str1, 1))
                        Mv.Warn(3) = Mv.Warn(3) & Str2
                        Str1 = Right("0" & Hex(Data(24)), 2)
                        Str2 = LocalData.ZHuanHuan(Left(Str1, 1)) & LocalData.ZHuanHuan(Right(Str1, 1))
                        Mv.Warn(3) = Mv.Warn(3) & Str2
                    ' Twenty-four data bytes hold six 32-bit big-endian counters. ISzxDl, not
                    ' ISzxPara, chooses whether the ratios apply.
                    Case 20
                        Mv.DataType = CommandType.ReadElec
                        Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        If ISzxDl Then
                            U1 = U0 * Ubb
                            I1 = I0 * Ibb
                        Else
                            U1 = U0
                            I1 = I0
                        End If
                        ' A counter is bytes × 16777216, 65536, 256 and 1 added together, then
                        ' multiplied by U1·I1 and divided by 10800000. With U1·I1 = 1250, a count
                        ' of 8640 gives 1.000. Temp is a Single, so counts beyond 16777216 are
                        ' kept to about seven significant digits.
                        Temp = J * Data(3) * (&HFFFFFF + 1) + J * Data(4) * 65536
                        Temp = Temp + J * Data(5) * 256 + J * Data(6)
                        Temp = Temp * U1 * I1 / 10800000
                        ' Arr1 receives the six values in the same order their keys go into Vhash,
                        ' and it becomes DNArr.
                        Arr1.Add(Temp)
                        Str2 = Format(Temp, "0.000") & ",kWh," & Mv.GatherTime
                        Vhash.Add("正向有功总电能", Str2)
                        Temp = J * Data(7) * (&HFFFFFF + 1) + J * Data(8) * 65536
                        Temp = Temp + J * Data(9) * 256 + J * Data(10)
                        Temp = Temp * U1 * I1 / 10800000
                        Arr1.Add(Temp)
                        Str2 = Format(Temp, "0.000") & ",kWh," & Mv.GatherTime
                        Vhash.Add("反向有功总电能", Str2)
                        Temp = J * Data(11) * (&HFFFFFF + 1) + J * Data(12) * 65536
                        Temp = Temp + J * Data(13) * 256 + J * Data(14)
                        Temp = Temp * U1 * I1 / 10800000
                        Arr1.Add(Temp)
                        Str2 = Format(Temp, "0.000") & ",kvarh," & Mv.GatherTime
                        Vhash.Add("正向无功总电能", Str2)
                        Temp = J * Data(15) * (&HFFFFFF + 1) + J * Data(16) * 65536
                        Temp = Temp + J * Data(17) * 256 + J * Data(18)
                        Temp = Temp * U1 * I1 / 10800000
                        Arr1.Add(Temp)
                        Str2 = Format(Temp, "0.000") & ",kvarh," & Mv.GatherTime
                        Vhash.Add("反向无功总电能", Str2)
                        Temp = J * Data(19) * (&HFFFFFF + 1) + J * Data(20) * 65536
                        Temp = Temp + J * Data(21) * 256 + J * Data(22)
                        Temp = Temp * U1 * I1 / 10800000
                        Arr1.Add(Temp)
                        Str2 = Format(Temp, "0.000") & ",kWh," & Mv.GatherTime
                        Vhash.Add("总有功电度", Str2)
                        Temp = J * Data(23) * (&HFFFFFF + 1) + J * Data(24) * 65536
                        Temp = Temp + J * Data(25) * 256 + J * Data(26)
                        Temp = Temp * U1 * I1 / 10800000
                        Arr1.Add(Temp)
                        Str2 = Format(Temp, "0.000") & ",kvarh," & Mv.GatherTime
                        Vhash.Add("总无功电度", Str2)
                        Mv.DNArr = Arr1
                        Mv.ValueHsh = Vhash
                    ' Thirty-two data bytes hold eight counters scaled like the ReadElec totals,
                    ' but without a gather time or any text formatting.
                    Case 28
                        Mv.DataType = CommandType.ReadKGLElec
                        If ISzxDl Then
                            U1 = U0 * Ubb
                            I1 = I0 * Ibb
                        Else
                            U1 = U0
                            I1 = I0
                        End If
                        For I = 0 To 7
                            Temp = J * Data(3 + I * 4) * (&HFFFFFF + 1) + J * Data(4 + I * 4) * 65536 + J * Data(5 + I * 4) * 256 + Data(6 + I * 4)
                            Mv.DNKGLArr.Add(Temp * U1 * I1 / 10800000)
                        Next
                    ' Thirty-four data bytes, reversing SetWarnUD: 11000 in a voltage slot with U0
                    ' = 250 gives 275. Slots 2–4 and 5–7 use the same formula.
                    Case 30
                        Mv.DataType = CommandType.ReadWarnUD
                        For I = 0 To 1
                            Mv.WarnUDLimit(I) = (Data(3 + I * 2) * 256 + Data(4 + I * 2)) / 100
                        Next
                        For I = 2 To 4
                            Mv.WarnUDLimit(I) = (Data(3 + I * 2) * 256 + Data(4 + I * 2)) / 10000 * U0
                        Next
                        For I = 5 To 7
                            Mv.WarnUDLimit(I) = (Data(3 + I * 2) * 256 + Data(4 + I * 2)) / 10000 * U0
                        Next
                        For I = 8 To 11
                            Mv.WarnUDLimit(I) = (Data(3 + I * 2) * 256 + Data(4 + I * 2)) / 10000 * I0
                        Next
                        For I = 12 To 14
                            Mv.WarnUDLimit(I) = (Data(3 + I * 2) * 256 + Data(4 + I * 2)) / 10000 * U0 * I0 * 3
                        Next
                        For I = 15 To 15
                            Mv.WarnUDLimit(I) = (Data(3 + I * 2) * 256 + Data(4 + I * 2)) / 10000
                        Next
                        For I = 16 To 16
                            Mv.WarnUDLimit(I) = (Data(3 + I * 2) * 256 + Data(4 + I * 2)) / 100
                        Next

                    Case 46
                        Mv.DataType = CommandType.Readxb
                        Dim ArrL As New ArrayList
                        For I = 1 To 25
                            ArrL.Add(Format((Data(I * 2 + 1) * 256 + Data(I * 2 + 2)) / 100, "00.000") & "%")
                        Next
                        Mv.Varr = ArrL
                    ' Sixty-four data bytes come either from the rate block or from a max/min
                    ' block. The rate names select the first decoder, and anything else is read as
                    ' eight max/min quantities.
                    Case 60
                        If LocalData.CommandName = "读取费率电能" Or LocalData.CommandName = "费率时段" Then
                            Mv.DataType = CommandType.ReadRatePara
                            If ISzxDl Then
                                U1 = U0 * Ubb
                                I1 = I0 * Ibb
                            Else
                                U1 = U0
                                I1 = I0
                            End If
                            ' Sixteen counters are scaled like the ReadElec totals. Format rounds
                            ' each to four decimals before it is stored back as a Single.
                            For I = 0 To 15
                                Temp = J * Data(3 + I * 4) * (&HFFFFFF + 1) + J * Data((4 + I * 4)) * 65536 + J * Data(5 + I * 4) * 256 + Data(6 + I * 4)
                                Temp = Temp * U1 * I1 / 10800000
                                Mv.RatePara(I) = Format(Temp, "0.0000")
                            Next
                        Else
                            ' Each list first gets its text label, so the scaled value becomes
                            ' entry 1.
                            Mv.PMarr.Add("P")
                            Mv.QMarr.Add("Q")
                            Mv.SMarr.Add("S")
                            Mv.PFMarr.Add("PF")
                            Mv.FMarr.Add("F")
                            Mv.Dmd_PMarr.Add("Dmd_P")
                            Mv.Dmd_QMarr.Add("Dmd_Q")
                            Mv.Dmd_SMarr.Add("Dmd_S")
                            Mv.DataType = CommandType.ReadMaxMin
                            ' Max/min values follow ISzxPara, the same flag used for live
                            ' readings, and not ISzxDl.
                            If ISzxPara Then
                                U1 = U0 * Ubb
                                I1 = I0 * Ibb
                            Else
                                U1 = U0
                                I1 = I0
                            End If
                            P0 = U1 * I1
                            ' Each quantity uses eight bytes: a 2-byte value, through
                            ' LocalData.BM, then six bytes. Power values are multiplied by
                            ' 3·P0/10000, while PF and F are divided by 10000 and 100 only.
                            Mv.PMarr.Add(LocalData.BM(Data(3), Data(4)) * P0 * 3 / 10000)
                            Mv.QMarr.Add(LocalData.BM(Data(11), Data(12)) * P0 * 3 / 10000)
                            Mv.SMarr.Add(LocalData.BM(Data(19), Data(20)) * P0 * 3 / 10000)
                            Mv.PFMarr.Add(LocalData.BM(Data(27), Data(28)) / 10000)
                            Mv.FMarr.Add(LocalData.BM(Data(35), Data(36)) / 100)
                            Mv.Dmd_PMarr.Add(LocalData.BM(Data(43), Data(44)) * P0 * 3 / 10000)
                            Mv.Dmd_QMarr.Add(LocalData.BM(Data(51), Data(52)) * P0 * 3 / 10000)
                            ' The last quantity is built as plain high·256 + low instead of going
                            ' through BM.
                            Mv.Dmd_SMarr.Add((Data(59) * 256 + Data(60)) * P0 * 3 / 10000)

                            ' The six bytes after each value are added as two-digit strings, so 5
                            ' becomes "05".
                            For I = 5 To 10
                                Mv.PMarr.Add(Format(Data(I), "00"))
                            Next
                            For I = 13 To 18
                                Mv.QMarr.Add(Format(Data(I), "00"))
                            Next
                            For I = 21 To 26
                                Mv.SMarr.Add(Format(Data(I), "00"))
                            Next
                            For I = 29 To 34
                                Mv.PFMarr.Add(Format(Data(I), "00"))
                            Next
                            For I = 37 To 42
                                Mv.FMarr.Add(Format(Data(I), "00"))
                            Next
                            For I = 45 To 50
                                Mv.Dmd_PMarr.Add(Format(Data(I), "00"))
                            Next
                            For I = 53 To 58
                                Mv.Dmd_QMarr.Add(Format(Data(I), "00"))
                            Next
                            For I = 61 To 66
                                Mv.Dmd_SMarr.Add(Format(Data(I), "00"))
                            Next
                        End If

                    ' Seventy-two data bytes hold nine quantities of eight bytes each: six
                    ' voltages scaled by U1 and three currents scaled by I1.
                    Case 68
                        Mv.U1Marr.Add("U1")
                        Mv.U2Marr.Add("U2")
                        Mv.U3Marr.Add("U3")
                        Mv.U12Marr.Add("U12")
                        Mv.U23Marr.Add("U23")
                        Mv.U31Marr.Add("U31")
                        Mv.I1Marr.Add("I1")
                        Mv.I2Marr.Add("I2")
                        Mv.I3Marr.Add("I3")
                        Mv.DataType = CommandType.ReadMaxMin
                        If ISzxPara Then
                            U1 = U0 * Ubb
                            I1 = I0 * Ibb
                        Else
                            U1 = U0
                            I1 = I0
                        End If
                        ' A raw value of 10000 with U1 = 250 gives 250.
                        Mv.U1Marr.Add((Data(3) * 256 + Data(4)) * U1 / 10000)
                        Mv.U2Marr.Add((Data(11) * 256 + Data(12)) * U1 / 10000)
                        Mv.U3Marr.Add((Data(19) * 256 + Data(20)) * U1 / 10000)
                        Mv.U12Marr.Add((Data(27) * 256 + Data(28)) * U1 / 10000)
                        Mv.U23Marr.Add((Data(35) * 256 + Data(36)) * U1 / 10000)
                        Mv.U31Marr.Add((Data(43) * 256 + Data(44)) * U1 / 10000)
                        Mv.I1Marr.Add((Data(51) * 256 + Data(52)) * I1 / 10000)
                        Mv.I2Marr.Add((Data(59) * 256 + Data(60)) * I1 / 10000)
                        Mv.I3Marr.Add((Data(67) * 256 + Data(68)) * I1 / 10000)
                        For I = 5 To 10
                            Mv.U1Marr.Add(Format(Data(I), "00"))
                        Next
                        For I = 13 To 18
                            Mv.U2Marr.Add(Format(Data(I), "00"))
                        Next
                        For I = 21 To 26
                            Mv.U3Marr.Add(Format(Data(I), "00"))
                        Next
                        For I = 29 To 34
                            Mv.U12Marr.Add(Format(Data(I), "00"))
                        Next
                        For I = 37 To 42
                            Mv.U23Marr.Add(Format(Data(I), "00"))
                        Next
                        For I = 45 To 50
                            Mv.U31Marr.Add(Format(Data(I), "00"))
                        Next
                        For I = 53 To 58
                            Mv.I1Marr.Add(Format(Data(I), "00"))
                        Next
                        For I = 61 To 66
                            Mv.I2Marr.Add(Format(Data(I), "00"))
                        Next
                        For I = 69 To 74
                            Mv.I3Marr.Add(Format(Data(I), "00"))
                        Next
                    ' Seventy-six data bytes from ReadData. Each value goes into ValueHsh as
                    ' "number,unit,time", all sharing one GatherTime.
                    Case 72
                        Mv.DataType = CommandType.ReadDcs
                        Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        If ISzxPara Then
                            U1 = U0 * Ubb
                            I1 = I0 * Ibb
                        Else
                            U1 = U0
                            I1 = I0
                        End If
                        P0 = U1 * I1
                        ' Voltages are raw × U1 / 10000: 10000 with U1 = 250 gives "250.000".
                        Str2 = Format((J * Data(3) * 256 + Data(4)) * U1 / 10000, "#0.000")
                        Str2 = Str2 & ",V," & Mv.GatherTime
                        Vhash.Add("A相电压Ua", Str2)
                        Str2 = Format((J * Data(5) * 256 + Data(6)) * U1 / 10000, "#0.000")
                        Str2 = Str2 & ",V," & Mv.GatherTime
                        Vhash.Add("B相电压Ub", Str2)
                        Str2 = Format((J * Data(7) * 256 + Data(8)) * U1 / 10000, "#0.000")
                        Str2 = Str2 & ",V," & Mv.GatherTime
                        Vhash.Add("C相电压Uc", Str2)
                        Str2 = Format((J * Data(9) * 256 + Data(10)) * U1 / 10000, "#0.000")
                        Str2 = Str2 & ",V," & Mv.GatherTime
                        Vhash.Add("线电压Uab", Str2)
                        Str2 = Format((J * Data(11) * 256 + Data(12)) * U1 / 10000, "#0.000")
                        Str2 = Str2 & ",V," & Mv.GatherTime
                        Vhash.Add("线电压Ubc", Str2)
                        Str2 = Format((J * Data(13) * 256 + Data(14)) * U1 / 10000, "#0.000")
                        Str2 = Str2 & ",V," & Mv.GatherTime
                        Vhash.Add("线电压Uca", Str2)

                        Str2 = Format((J * Data(15) * 256 + Data(16)) * I1 / 10000, "#0.000")
                        Str2 = Str2 & ",A," & Mv.GatherTime
                        Vhash.Add("A相电流Ia", Str2)
                        Str2 = Format((J * Data(17) * 256 + Data(18)) * I1 / 10000, "#0.000")
                        Str2 = Str2 & ",A," & Mv.GatherTime
                        Vhash.Add("B相电流Ib", Str2)
                        Str2 = Format(J * (J * Data(19) * 256 + Data(20)) * I1 / 10000, "#0.000")
                        Str2 = Str2 & ",A," & Mv.GatherTime
                        Vhash.Add("C相电流Ic", Str2)

                        ' Totals are multiplied by 3·P0 and per-phase values by P0 only, then
                        ' divided by 10000 and 1000. If BM gives 10000 with P0 = 1250, the total
                        ' is 3.750 and a phase value would be 1.250.
                        Str2 = Format(LocalData.BM(Data(21), Data(22)) * 3 * P0 / 10000 / 1000, "#0.000")
                        Str2 = Str2 & ",kW," & Mv.GatherTime
                        Vhash.Add("有功功率P", Str2)

                        Str2 = Format(LocalData.BM(Data(23), Data(24)) * 3 * P0 / 10000 / 1000, "#0.000")
                        Str2 = Str2 & ",kvar," & Mv.GatherTime
                        Vhash.Add("无功功率Q", Str2)

                        ' Apparent power and demands use unsigned high·256 + low. Active and
                        ' reactive values and PF go through BM.
                        Str2 = Format((J * Data(25) * 256 + Data(26)) * 3 * P0 / 10000 / 1000, "#0.000")
                        Str2 = Str2 & ",kVA," & Mv.GatherTime
                        Vhash.Add("视在功率S", Str2)

                        Str2 = Format(LocalData.BM(Data(27), Data(28)) / 10000, "#0.000")
                        Str2 = Str2 & ", ," & Mv.GatherTime
                        Vhash.Add("功率因数PF", Str2)

                        ' Frequency is in hundredths: 5000 gives "50.00".
                        Str2 = Format((Data(29) * 256 + Data(30)) / 100, "#0.00")
                        Str2 = Str2 & ",Hz," & Mv.GatherTime
                        Vhash.Add("系统频率F", Str2)

                        Str2 = Format(LocalData.BM(Data(31), Data(32)) * P0 / 10000 / 1000, "#0.000")
                        Str2 = Str2 & ",kW," & Mv.GatherTime
                        Vhash.Add("A相有功功率Pa", Str2)

                        Str2 = Format(LocalData.BM(Data(33), Data(34)) * P0 / 10000 / 1000, "#0.000")
                        Str2 = Str2 & ",kW," & Mv.GatherTime
                        Vhash.Add("B相有功功率Pb", Str2)

                        Str2 = Format(LocalData.BM(Data(35), Data(36)) * P0 / 10000 / 1000, "#0.000")
                        Str2 = Str2 & ",kW," & Mv.GatherTime
                        Vhash.Add("C相有功功率Pc", Str2)

                        Str2 = Format(LocalData.BM(Data(37), Data(38)) * P0 / 10000 / 1000, "#0.000")
                        Str2 = Str2 & ",kvar," & Mv.GatherTime
                        Vhash.Add("A相无功功率Qa", Str2)

                        Str2 = Format(LocalData.BM(Data(39), Data(40)) * P0 / 10000 / 1000, "#0.000")
                        Str2 = Str2 & ",kvar," & Mv.GatherTime
                        Vhash.Add("B相无功功率Qb", Str2)

                        Str2 = Format(LocalData.BM(Data(41), Data(42)) * P0 / 10000 / 1000, "#0.000")
                        Str2 = Str2 & ",kvar," & Mv.GatherTime
                        Vhash.Add("C相无功功率Qc", Str2)

                        Str2 = Format((J * Data(43) * 256 + Data(44)) * P0 / 10000 / 1000, "#0.000")
                        Str2 = Str2 & ",kVA," & Mv.GatherTime
                        Vhash.Add("A相视在功率Sa", Str2)

                        Str2 = Format((J * Data(45) * 256 + Data(46)) * P0 / 10000 / 1000, "#0.000")
                        Str2 = Str2 & ",kVA," & Mv.GatherTime
                        Vhash.Add("B相视在功率Sb", Str2)

                        Str2 = Format((J * Data(47) * 256 + Data(48)) * P0 / 10000 / 1000, "#0.000")
                        Str2 = Str2 & ",kVA," & Mv.GatherTime
                        Vhash.Add("C相视在功率Sc", Str2)

                        Str2 = Format(LocalData.BM(Data(49), Data(50)) / 10000, "#0.000")
                        Str2 = Str2 & ", ," & Mv.GatherTime
                        Vhash.Add("A相功率因数PFa", Str2)

                        Str2 = Format(LocalData.BM(Data(51), Data(52)) / 10000, "#0.000")
                        Str2 = Str2 & ",," & Mv.GatherTime
                        Vhash.Add("B相功率因数PFb", Str2)

                        Str2 = Format(LocalData.BM(Data(53), Data(54)) / 10000, "#0.000")
                        Str2 = Str2 & ", ," & Mv.GatherTime
                        Vhash.Add("C相功率因数PFc", Str2)

                        ' Unbalance is raw/10000 × 100: 250 gives "2.500".
                        Str2 = Format((J * Data(55) * 256 + Data(56)) / 10000 * 100, "#0.000")
                        Str2 = Str2 & ",%," & Mv.GatherTime
                        Vhash.Add("电压不平衡度", Str2)

                        Str2 = Format((J * Data(57) * 256 + Data(58)) / 10000 * 100, "#0.000")
                        Str2 = Str2 & ",%," & Mv.GatherTime
                        Vhash.Add("电流不平衡度", Str2)

                        Str2 = Format(((J * Data(59) * 256 + Data(60)) * 3) * P0 / 10000 / 1000, "#0.000")
                        Str2 = Str2 & ",kW," & Mv.GatherTime
                        Vhash.Add("有功需量", Str2)

                        Str2 = Format((J * Data(61) * 256 + Data(62)) * 3 * P0 / 10000 / 1000, "#0.000")
                        Str2 = Str2 & ",kvar," & Mv.GatherTime
                        Vhash.Add("无功需量", Str2)

                        Str2 = Format((J * Data(63) * 256 + Data(64)) * 3 * P0 / 10000 / 1000, "#0.000")
                        Str2 = Str2 & ",kVA," & Mv.GatherTime
                        Vhash.Add("用电需量", Str2)


                        ' Angles are taken in hundredths of a unit through BM, with the unit text
                        ' "度".
                        Str2 = Format(LocalData.BM(Data(67), Data(68)) / 100, "#0.00")
                        Str2 = Str2 & ",度," & Mv.GatherTime
                        Vhash.Add("ΦUab", Str2)
                        Str2 = Format(LocalData.BM(Data(69), Data(70)) / 100, "#0.00")
                        Str2 = Str2 & ",度," & Mv.GatherTime
                        Vhash.Add("ΦUbc", Str2)
                        Str2 = Format(LocalData.BM(Data(71), Data(72)) / 100, "#0.00")
                        Str2 = Str2 & ",度," & Mv.GatherTime
                        Vhash.Add("ΦUca", Str2)

                        Str2 = Format(LocalData.BM(Data(73), Data(74)) / 100, "#0.00")
                        Str2 = Str2 & ",度," & Mv.GatherTime
                        Vhash.Add("ΦUIa", Str2)
                        Str2 = Format(LocalData.BM(Data(75), Data(76)) / 100, "#0.00")
                        Str2 = Str2 & ",度," & Mv.GatherTime
                        Vhash.Add("ΦUIb", Str2)
                        Str2 = Format(LocalData.BM(Data(77), Data(78)) / 100, "#0.00")
                        Str2 = Str2 & ",度," & Mv.GatherTime
                        Vhash.Add("ΦUIc", Str2)

                        Mv.ValueHsh = Vhash
                End Select
            ElseIf Data(1) = 6 Then
                Str1 = Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
                Select Case Str1
                    Case Is = "0009"
                        Mv.DataType = CommandType.SetZX
                    Case Is = "000A"
                        Mv.DataType = CommandType.SetYuan
                End Select
            ElseIf Data(1) = 16 Then
                Str1 = Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
                Select Case Str1
                    ' Four max/min blocks 34 registers apart, matching the 34 registers that
                    ' ClearMaxOrMin writes.
                    Case Is = "0300", "0322", "0344", "0366"
                        Mv.DataType = CommandType.ClearMaxMin
                    Case Is = "0003"
                        Mv.DataType = CommandType.SetPara
                    Case Is = "000C"
                        Mv.DataType = CommandType.ClearElec
                    ' The fourteen slot addresses 928 + 2·Index for Index 0 to 13, as built by
                    ' ReadTimeRate and SetTimeRate.
                    Case Is = "03A0", "03A2", "03A4", "03A6", "03A8", "03AA", "03AC"
                        Mv.DataType = CommandType.SetTimeRate
                    Case Is = "03AE", "03B0", "03B2", "03B4", "03B6", "03B8", "03BA"
                        Mv.DataType = CommandType.SetTimeRate
                    Case Is = "0400"
                        Mv.DataType = CommandType.SetRatePara
                    Case Is = "0020"
                        Mv.DataType = CommandType.SetTime
                    Case Is = "002A", "002F"
                        Mv.DataType = CommandType.SetRelay
                    Case Is = "0030"
                        Mv.DataType = CommandType.SetWarnData
                    Case Is = "00C0"
                        Mv.DataType = CommandType.ClearYXSwitch
                    Case Is = "0080", "00A0"
                        Mv.DataType = CommandType.SetWarnUD
                End Select
            ElseIf Data(1) = 87 Then '&H57
                Str1 = Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
                Select Case Str1
                    Case Is = "000C"
                        Mv.DataType = CommandType.SetElec
                End Select
            ElseIf Data(1) = 164 Then '&HA4
                Str1 = Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
                Select Case Str1
                    Case Is = "0430"
                        Mv.DataType = CommandType.SetAnRange
                End Select
            Else
                ' An unknown function code gives Nothing instead of an untyped ModuleValue.
                Return Nothing
            End If
        Else
            Return Nothing
        End If
        Return Mv

    End Function
End Class
