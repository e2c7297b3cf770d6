''' <summary>
''' Builds Modbus RTU request frames for the DDSD113 meter module and decodes its replies into
''' ModuleValue objects. Each command builder fills in the slave address, function code 3 (read
''' registers) or 16 (write registers), a start register and a count, and writes any data, then
''' AddCrc appends the checksum. DealData takes a reply and picks the command by function code and
''' reply length. Read replies of equal length are told apart by the shared CommandName, which the
''' caller must set before the reply is decoded. The caller passes the scale factors U0, I0, Ubb and
''' Ibb, which turn raw register values into volts, amps, kW and kWh.
''' </summary>
Public Class MIVOTIX_DDSD113Driver

#Region "数据定义"

    ''' <summary>
    ''' Identifies which request a decoded reply belongs to. DealData leaves DataType at 0, which
    ''' matches no member, when a reply matches no known case.
    ''' </summary>
    Public Enum CommandType
        SearchSingle = 1 '单台搜索
        ReadPara = 2
        ReadElec = 3
        ReadBBH = 4
        ClearElec = 5
        ReadBasicPara = 6
        SetBasicPara = 7
        ReadTime = 8
        SetTime = 9
        Read645Addr = 10
        Set645Addr = 11
    End Enum

    ''' <summary>
    ''' Holds everything decoded from one reply or needed to build a write request. Only the fields
    ''' relevant to DataType are filled.
    ''' </summary>
    Public Class ModuleValue
        Public DataType As CommandType
        Public ModBtl As String '波特率
        Public BtlIndex As Integer '波特率索引
        Public ModSetting As String
        Public Sblx As String
        Public Addr As Integer
        ''' <summary>
        ''' The defaults 250 and 5 are used until a search or basic-parameter read overwrites them
        ''' with the device's values.
        ''' </summary>
        Public U0 As Integer = 250
        Public I0 As Integer = 5
        Public Ubb As Integer = 1
        Public Ibb As Integer = 1
        Public Version As String '版本号
        ''' <summary>
        ''' Maps a label to "value,unit,gather time", for example "250.000,V,2024-…".
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String)
        Public GatherTime As String '采集时间
        Public Pwd As String '密码
        Public ParityIndex As Integer '校验位索引
        Public UpdateDataTime As Double '请求更新数据时间
        Public XxTime As Double '心跳时间
        Public Years As String '年
        Public Months As String '月
        Public Days As String '日
        Public Weeks As String '星期
        Public Hours As String '时
        Public Minutes As String '分
        Public Seconds As String '秒
        ''' <summary>
        ''' Holds up to 12 decimal digits. Set645Addr sends them as six byte pairs in reverse order,
        ''' and DealData reverses them back.
        ''' </summary>
        Public Addr645 As String 'modbus到645的地址映射
        ''' <summary>
        ''' Holds the six energy values from a 29-byte reply, in the order they are decoded.
        ''' </summary>
        Public dnarr As New ArrayList '电能读数组
    End Class

#End Region

#Region "业务方法"

    ''' <summary>
    ''' Returns a new array two bytes longer than cmd, with the CRC from CRC(cmd) appended low byte
    ''' first, as Modbus RTU expects.
    ''' </summary>
    Private Function AddCrc(ByVal cmd() As Byte) As Byte()
        Dim c1 As Integer
        c1 = UBound(cmd)
        Dim ReturnData(c1 + 2) As Byte
        Dim CrcValue As Long
        Dim CrcData As String
        Dim CrcH As Byte
        Dim CrcL As Byte
        Dim tj As Integer

        For tj = 0 To UBound(cmd)
            ReturnData(tj) = cmd(tj)
        Next

        CrcValue = CRC(cmd)
        ' Pads to four hex digits, keeping the last four. For example, a CRC of &H1A2B gives
        ' CrcH=&H1A and CrcL=&H2B, and the frame ends with 2B 1A.
        CrcData = Right("0000" & Hex(CrcValue), 4)
        CrcH = Val("&H" & CrcData.Substring(0, 2))
        CrcL = Val("&H" & CrcData.Substring(2, 2))
        ReturnData(c1 + 1) = CrcL
        ReturnData(c1 + 2) = CrcH
        Return ReturnData
    End Function

    '单台搜索
    Public Function SearchSingle(ByVal Addr As Integer) As Byte()
        ' Reads 7 registers from register 0, so the reply is 3+14+2 = 19 bytes. DealData decodes
        ' it only when CommandName is "单台搜索". Addr must be 0..255 to fit a Byte.
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = &H3
        cmd(2) = &H0
        cmd(3) = &H0
        cmd(4) = &H0
        cmd(5) = &H7
        Return AddCrc(cmd)
    End Function

    '读电参数信息
    Public Function ReadPara(ByVal Addr As Integer) As Byte()
        ' Reads 7 registers from 0x20. The reply is also 19 bytes, so DealData needs CommandName
        ' "读取基本电参数".
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = &H3
        cmd(2) = &H0
        cmd(3) = &H20
        cmd(4) = &H0
        cmd(5) = &H7
        Return AddCrc(cmd)
    End Function

    '读电能
    Public Function ReadElec(ByVal Addr As Integer) As Byte()
        ' Reads 12 registers from 0x0C, which is six 32-bit counters. The 24 data bytes make a
        ' 29-byte reply.
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = &H3
        cmd(2) = &H0
        cmd(3) = &HC
        cmd(4) = &H0
        cmd(5) = &HC

        Return AddCrc(cmd)
    End Function

    '读版本号
    Public Function ReadBBH(ByVal Addr As Integer) As Byte()
        ' Reads a single register from 0x27, giving a 7-byte reply.
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = &H3
        cmd(2) = &H0
        cmd(3) = &H27
        cmd(4) = &H0
        cmd(5) = &H1
        Return AddCrc(cmd)
    End Function

    '电能清零
    Public Function ClearElec(ByVal Addr As Integer) As Byte()
        ' Writes 8 registers from 0x0C (byte count 0x10) with 16 zero bytes. This zeros the first
        ' four counters that ReadElec returns, but not the two totals that follow them.
        Dim cmd(22) As Byte
        cmd(0) = Addr
        cmd(1) = &H10
        cmd(2) = &H0
        cmd(3) = &HC
        cmd(4) = &H0
        cmd(5) = &H8
        cmd(6) = &H10
        cmd(7) = &H0
        cmd(8) = &H0
        cmd(9) = &H0
        cmd(10) = &H0
        cmd(11) = &H0
        cmd(12) = &H0
        cmd(13) = &H0
        cmd(14) = &H0
        cmd(15) = &H0
        cmd(16) = &H0
        cmd(17) = &H0
        cmd(18) = &H0
        cmd(19) = &H0
        cmd(20) = &H0
        cmd(21) = &H0
        cmd(22) = &H0
        Return AddCrc(cmd)
    End Function

    '读基本参数设置
    Public Function ReadBasicPara(ByVal Addr As Integer) As Byte()
        ' Reads 7 registers from 2. Register by register, the reply holds U0, I0, the address and
        ' config byte, Ubb, Ibb, the update time, and the heartbeat byte.
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = &H3
        cmd(2) = &H0
        cmd(3) = &H2
        cmd(4) = &H0
        cmd(5) = &H7
        Return AddCrc(cmd)
    End Function

    '设置基本参数
    Public Function SetBasicPara(ByVal Addr As Integer, mv As ModuleValue) As Byte()
        ' Writes 5 registers from 4 (10 data bytes). The layout matches bytes 7..16 of the
        ' ReadBasicPara reply, so a value read can be written back.
        Dim cmd(16) As Byte
        cmd(0) = Addr
        cmd(1) = &H10
        cmd(2) = &H0
        cmd(3) = &H4
        cmd(4) = &H0
        cmd(5) = &H5
        cmd(6) = &HA
        cmd(7) = mv.Addr
        Dim temp As String = ""
        ' The parity bits form the high nibble and BtlIndex+3 forms the low hex digit. DealData
        ' reads the top two bits back as ParityIndex and maps 3..7 back to BtlIndex 0..4. For
        ' example, BtlIndex 2 gives a low digit of 5.
        temp = Right(Bin(mv.ParityIndex, ""), 2) & "00"
        temp = BCDToHex(temp)
        temp += Trim(Str(mv.BtlIndex + 3))
        ' The trailing & makes Val read the hex text as a Long literal.
        cmd(8) = Val("&H" & temp & "&")
        ' Splits the value big-endian into a high and a low byte. For example, Ubb=300 gives 1 and
        ' 44. Values above 65535 do not fit.
        cmd(9) = Val(mv.Ubb) \ 256
        cmd(10) = Val(mv.Ubb) Mod 256
        cmd(11) = Val(mv.Ibb) \ 256
        cmd(12) = Val(mv.Ibb) Mod 256
        cmd(13) = Val(mv.UpdateDataTime) \ 256
        cmd(14) = Val(mv.UpdateDataTime) Mod 256
        ' This is a single byte, so XxTime must be 0..255. The last byte of the fifth register is
        ' sent as 0.
        cmd(15) = Val(mv.XxTime)
        cmd(16) = 0
        Return AddCrc(cmd)
    End Function

    '读取时间
    Public Function ReadTime(ByVal Addr As Integer) As Byte()
        ' Reads 3 registers from 9 (six time bytes), giving an 11-byte reply that DealData decodes
        ' when CommandName is "读时钟".
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = &H3
        cmd(2) = &H0
        cmd(3) = &H9
        cmd(4) = &H0
        cmd(5) = &H3
        Return AddCrc(cmd)
    End Function

    '设置时间
    Public Function SetTime(ByVal Addr As Integer, mv As ModuleValue) As Byte()
        ' Writes year, month, day, hour, minute and second to registers 9..11. Weeks is not sent.
        Dim cmd(12) As Byte
        cmd(0) = Addr
        cmd(1) = &H10
        cmd(2) = &H0
        cmd(3) = &H9
        cmd(4) = &H0
        cmd(5) = &H3
        cmd(6) = &H6
        ' Each two-digit field is parsed as hex, so "24" becomes byte &H24. DealData formats it
        ' back with Hex, so the same digits come back.
        cmd(7) = Val("&H" & mv.Years & "&")
        cmd(8) = Val("&H" & mv.Months & "&")
        cmd(9) = Val("&H" & mv.Days & "&")
        cmd(10) = Val("&H" & mv.Hours & "&")
        cmd(11) = Val("&H" & mv.Minutes & "&")
        cmd(12) = Val("&H" & mv.Seconds & "&")
        Return AddCrc(cmd)
    End Function

    '读645地址
    Public Function Read645Addr(ByVal Addr As Integer) As Byte()
        ' Reads 3 registers from 0x1D, giving an 11-byte reply decoded when CommandName is
        ' "读645地址".
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = &H3
        cmd(2) = &H0
        cmd(3) = &H1D
        cmd(4) = &H0
        cmd(5) = &H3
        Return AddCrc(cmd)
    End Function

    '设置645地址
    Public Function Set645Addr(ByVal Addr As Integer, mv As ModuleValue) As Byte()
        Dim cmd(12) As Byte
        cmd(0) = Addr
        cmd(1) = &H10
        cmd(2) = &H0
        cmd(3) = &H1D
        cmd(4) = &H0
        cmd(5) = &H3
        cmd(6) = &H6
        Dim temp As String = ""
        ' Left-pads with zeros to 12 characters. Longer strings keep only their last 12.
        temp = Right("000000000000" & mv.Addr645, 12)
        For j As Integer = 0 To 5
            ' Sends the digit pairs last pair first. For example, "123456789012" gives bytes 12 90
            ' 78 56 34 12.
            cmd(7 + j) = Val("&H" & Mid(temp, 2 * (5 - j) + 1, 2))
        Next
        Return AddCrc(cmd)
    End Function

    ''' <summary>
    ''' Returns Nothing when JudgeCheck rejects the frame. Otherwise it returns a ModuleValue whose
    ''' DataType and fields depend on the function code in Data(1) and the frame length. Scaling
    ''' uses the parameters, not the ModuleValue defaults.
    ''' </summary>
    Public Function DealData(ByVal Data() As Byte, U0 As Double, I0 As Double, Ubb As Double, Ibb As Double) As ModuleValue
        If Not JudgeCheck(Data) Then Return Nothing
        Dim mv As New ModuleValue
        Dim str As String = ""
        ' BL stays 1. It only forces the byte arithmetic into Double.
        Dim BL As Double = 1
        Dim dnarr As New ArrayList
        If Data(1) = &H3 Then
#Region "查询"
            ' Each length equals 5 plus twice the register count of the matching request.
            Select Case Data.Length
                Case 7 '读版本号
                    mv.DataType = CommandType.ReadBBH
                    ' Data(3) is the register's high byte. For example, &H21 gives "V2.1".
                    str = Right("00" & Hex(Data(3)), 2)
                    mv.Version = "V" & Left(str, 1) & "." & Right(str, 1)
                Case 11 '读时钟，读645地址
                    ' Both 11-byte replies share a length, so the shared CommandName decides. If
                    ' it matches neither label, DataType stays 0.
                    Select Case CommandName
                        Case "读时钟"
                            mv.DataType = CommandType.ReadTime
                            mv.Years = Right("00" & Hex(Data(3)), 2)
                            mv.Months = Right("00" & Hex(Data(4)), 2)
                            mv.Days = Right("00" & Hex(Data(5)), 2)
                            mv.Hours = Right("00" & Hex(Data(6)), 2)
                            mv.Minutes = Right("00" & Hex(Data(7)), 2)
                            mv.Seconds = Right("00" & Hex(Data(8)), 2)
                        Case "读645地址"
                            mv.DataType = CommandType.Read645Addr
                            For j As Integer = 8 To 3 Step -1
                                str &= Right("0" & Hex(Data(j)), 2)
                            Next
                            mv.Addr645 = str
                    End Select
                    ' Clearing it makes a later reply of the same length decode as nothing unless
                    ' the caller sets it again.
                    CommandName = ""
                Case 19 '单台搜索
                    Select Case CommandName
                        Case "单台搜索"
                            mv.DataType = CommandType.SearchSingle
                            Dim tsd = Trim(Right("0" & Hex(Data(3)), 2) &
                                Right("0" & Hex(Data(4)), 2) &
                                Right("0" & Hex(Data(5)), 2) &
                                Right("0" & Hex(Data(6)), 2))
                            ' In the search reply, the device address is at Data(11) and the
                            ' ratings are at Data(7..10).
                            mv.Addr = Data(11)
                            mv.U0 = BL * Data(7) * 256 + Data(8)
                            ' The raw current is in tenths, and the result is stored in an
                            ' Integer. For example, bytes 00 32 give 50, then I0=5 and model
                            ' "DDSD-113-11-05".
                            mv.I0 = Val(BL * Data(9) * 256 + Data(10)) / 10
                            ' The string cases compare numerically with the Integer I0. Several
                            ' ratings share the "-00" suffix, and unknown ratings give "*******".
                            Select Case mv.I0
                                Case "5" : mv.Sblx = "DDSD-113-11-05"
                                Case "20" : mv.Sblx = "DDSD-113-11-20"
                                Case "40" : mv.Sblx = "DDSD-113-11-40"
                                Case "50" : mv.Sblx = "DDSD-113-11-00"
                                Case "60" : mv.Sblx = "DDSD-113-11-60"
                                Case "100" : mv.Sblx = "DDSD-113-11-00"
                                Case "200" : mv.Sblx = "DDSD-113-11-00"
                                Case "300" : mv.Sblx = "DDSD-113-11-00"
                                Case "400" : mv.Sblx = "DDSD-113-11-00"
                                Case "500" : mv.Sblx = "DDSD-113-11-00"
                                Case Else : mv.Sblx = "*******"
                            End Select
                            mv.Ubb = BL * Data(13) * 256 + Data(14)
                            mv.Ibb = BL * Data(15) * 256 + Data(16)
                            ' These are copied from the shared P_BTL and ComSettings rather than
                            ' taken from the reply.
                            mv.ModBtl = P_BTL
                            mv.ModSetting = ComSettings
                        Case "读取基本电参数" '读取状态
                            mv.DataType = CommandType.ReadPara
                            mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            Dim vhsh As New Dictionary(Of String, String)
                            ' Full-scale power factor. For example, 250*1*5*1 = 1250.
                            Dim ZGL As Double = U0 * Ubb * I0 * Ibb
                            Dim DY As Double = U0 * Ubb
                            Dim DL As Double = I0 * Ibb
                            ' The raw value is in ten-thousandths of full scale. For example, raw
                            ' 10000 with U0=250 and Ubb=1 gives "250.000".
                            str = Format(BL * (BL * Data(3) * 256 + Data(4)) * DY / 10000, "#0.000")
                            str &= ",V," & mv.GatherTime
                            vhsh.Add("相电压", str)
                            str = Format(BL * (BL * Data(5) * 256 + Data(6)) * DL / 10000, "#0.000")
                            str &= ",A," & mv.GatherTime
                            vhsh.Add("相电流", str)
                            ' BM builds the value from the two bytes. The result is scaled by ZGL
                            ' and divided by 1000 for kW, so raw 10000 at ZGL 1250 gives 1.2500.
                            str = Format(BL * BM(CByte(BL * Data(7)), Data(8)) * ZGL / 10000 / 1000, "#0.0000")
                            str &= ",kW," & mv.GatherTime
                            vhsh.Add("有功功率", str)
                            str = Format(BL * BM(CByte(BL * Data(9)), Data(10)) * ZGL / 10000 / 1000, "#0.0000")
                            str &= ",kvar," & mv.GatherTime
                            vhsh.Add("无功功率", str)
                            str = Format(BL * (BL * Data(11) * 256 + Data(12)) * ZGL / 10000 / 1000, "#0.0000")
                            str &= ",kVA," & mv.GatherTime
                            vhsh.Add("视在功率", str)
                            ' The power factor is in thousandths and carries no unit, hence the
                            ' empty field between the commas.
                            str = Format(BL * (BL * BM(Data(13), Data(14))) / 1000, "#0.000")
                            str &= ",," & mv.GatherTime
                            vhsh.Add("功率因数", str)
                            ' The frequency is in hundredths. For example, 5000 gives 50.00 Hz.
                            str = Format(BL * (BL * Data(15) * 256 + Data(16)) / 100, "#0.00")
                            str &= ",Hz," & mv.GatherTime
                            vhsh.Add("频率", str)
                            mv.ValueHsh = vhsh
                        Case "读取基本参数设置"
                            mv.DataType = CommandType.ReadBasicPara
                            mv.U0 = BL * Data(3) * 256 + Data(4)
                            mv.I0 = Val(BL * Data(5) * 256 + Data(6)) / 10
                            Select Case mv.I0
                                Case "5" : mv.Sblx = "DDSD-113-11-05"
                                Case "20" : mv.Sblx = "DDSD-113-11-20"
                                Case "40" : mv.Sblx = "DDSD-113-11-40"
                                Case "50" : mv.Sblx = "DDSD-113-11-00"
                                Case "60" : mv.Sblx = "DDSD-113-11-60"
                                Case "100" : mv.Sblx = "DDSD-113-11-00"
                                Case "200" : mv.Sblx = "DDSD-113-11-00"
                                Case "300" : mv.Sblx = "DDSD-113-11-00"
                                Case "400" : mv.Sblx = "DDSD-113-11-00"
                                Case "500" : mv.Sblx = "DDSD-113-11-00"
                                Case Else : mv.Sblx = "*******"
                            End Select
                            mv.Addr = Data(7)
                            ' Of the eight-character bit string for the config byte, the first two
                            ' characters are the parity and the last four are the baud code.
                            ' Unmatched patterns leave the index at 0.
                            str = Right(Bin(Data(8), ""), 8)
                            Dim F1b2b3 = Left(str, 2)
                            Select Case F1b2b3
                                Case "00" : mv.ParityIndex = 0
                                Case "01" : mv.ParityIndex = 1
                                Case "10" : mv.ParityIndex = 2
                                Case "11" : mv.ParityIndex = 3
                            End Select
                            Dim F1b4b6b7 = Right(str, 4)
                            Select Case F1b4b6b7
                                Case "0011" : mv.BtlIndex = 0
                                Case "0100" : mv.BtlIndex = 1
                                Case "0101" : mv.BtlIndex = 2
                                Case "0110" : mv.BtlIndex = 3
                                Case "0111" : mv.BtlIndex = 4
                            End Select
                            mv.Ubb = BL * Data(9) * 256 + Data(10)
                            mv.Ibb = BL * Data(11) * 256 + Data(12)
                            mv.UpdateDataTime = BL * Data(13) * 256 + Data(14)
                            mv.XxTime = BL * Data(15)
                    End Select
                    CommandName = ""
                Case 29 '读取电能
                    mv.DataType = CommandType.ReadElec
                    mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                    Dim dnhsh As New Dictionary(Of String, String)
                    Dim value As Double = 0
                    ' Each counter is four bytes, most significant first.
                    value = BL * Data(3) * 16777216 + BL * Data(4) * 65536
                    value = value + BL * Data(5) * 256 + BL * Data(6)
                    ' Converts the count to energy by U0*I0*Ubb*Ibb/10800000, rounded to four
                    ' decimals. For example, raw 8640 with a product of 1250 gives 1.0000 kWh.
                    value = Format(BL * value * U0 * I0 * Ubb * Ibb / 10800000, "0.0000")
                    ' The order is forward active, reverse active, forward reactive, reverse
                    ' reactive, total active, total reactive.
                    dnarr.Add(value)
                    str = CStr(value) & ",kWh," & mv.GatherTime
                    dnhsh.Add("正向有功电能", str)
                    value = BL * Data(7) * 16777216 + BL * Data(8) * 65536
                    value = value + BL * Data(9) * 256 + BL * Data(10)
                    value = Format(BL * value * U0 * I0 * Ubb * Ibb / 10800000, "0.0000")
                    dnarr.Add(value)
                    str = CStr(value) & ",kWh," & mv.GatherTime
                    dnhsh.Add("反向有功电能", str)
                    value = BL * Data(11) * 16777216 + BL * Data(12) * 65536
                    value = value + BL * Data(13) * 256 + BL * Data(14)
                    value = Format(BL * value * U0 * I0 * Ubb * Ibb / 10800000, "0.0000")
                    dnarr.Add(value)
                    str = CStr(value) & ",kvarh," & mv.GatherTime
                    dnhsh.Add("正向无功电能", str)
                    value = BL * Data(15) * 16777216 + BL * Data(16) * 65536
                    value = value + BL * Data(17) * 256 + BL * Data(18)
                    value = Format(BL * value * U0 * I0 * Ubb * Ibb / 10800000, "0.0000")
                    dnarr.Add(value)
                    str = CStr(value) & ",kvarh," & mv.GatherTime
                    dnhsh.Add("反向无功电能", str)
                    '总有功电能
                    value = BL * Data(19) * 16777216 + BL * Data(20) * 65536
                    value = value + BL * Data(21) * 256 + BL * Data(22)
                    value = Format(BL * value * U0 * I0 * Ubb * Ibb / 10800000, "0.0000")
                    dnarr.Add(value)
                    str = CStr(value) & ",kWh," & mv.GatherTime
                    dnhsh.Add("总有功电能", str)
                    '总无功电能
                    value = BL * Data(23) * 16777216 + BL * Data(24) * 65536
                    value = value + BL * Data(25) * 256 + BL * Data(26)
                    value = Format(BL * value * U0 * I0 * Ubb * Ibb / 10800000, "0.0000")
                    dnarr.Add(value)
                    str = CStr(value) & ",kvarh," & mv.GatherTime
                    dnhsh.Add("总无功电能", str)
                    mv.dnarr = dnarr
                    mv.ValueHsh = dnhsh
            End Select
#End Region
        ElseIf Data(1) = &H10 Then
#Region "设置"
            ' A write reply echoes the start register. For example, "000C" identifies ClearElec.
            ' Any other register leaves DataType at 0.
            Dim comcode As String = Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
            Select Case comcode
                Case "000C" : mv.DataType = CommandType.ClearElec '清除电能
                Case "0004" : mv.DataType = CommandType.SetBasicPara '设置基本参数
                Case "0009" : mv.DataType = CommandType.SetTime '设置时间
                Case "001D" : mv.DataType = CommandType.Set645Addr '设置645地址
            End Select
#End Region
        End If
        ' Function codes other than 3 and 16, such as exception replies, return an empty
        ' ModuleValue with DataType 0.
        Return mv
    End Function

#End Region

End Class
