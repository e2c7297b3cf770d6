''' <summary>
''' Builds Modbus RTU request frames for a power meter and decodes the meter's replies into
''' ModuleValue objects. Each request method fills in the meter address, a function code (3 to read
''' holding registers, 0x10 to write them), a start register and a register count. Write requests
''' also carry their data bytes. The array is then passed to AddCrc, and its result is returned.
''' DealData takes a reply that passes JudgeCheck and chooses a decoding by function code and reply
''' length; where lengths collide, it uses the CommandName text the caller set for the pending
''' request. Some decodings depend on earlier replies: the shared DWValue from a 读取单位 reply scales
''' and signs the 读取实际基本电参数 readings, and the shared IsBBValue from a search or 读取参数 reply decides
''' whether LC readings are multiplied by Ubb and Ibb.
''' </summary>
Public Class EX4610Driver
    ' The units and power directions of the last 读取单位 reply. It is Shared, because each reply
    ' is decoded by a new object.
    Private Shared DWValue As New ModuleValue
    ' Whether the last search or 读取参数 reply turned the voltage and current ratios on, kept
    ' Shared for the same reason.
    Private Shared IsBBValue As Boolean

    ''' <summary>
    ''' 单台搜索
    ''' </summary>
    ''' <param name="Addr">表地址</param>
    Public Function SingleSearch(ByVal Addr As Integer) As Byte()
        ' Reads eight registers from 0x0064. The reply has 3 header bytes, 16 data bytes and 2
        ' trailing bytes, 21 in all, and DealData matches it by that length.
        Dim Arr(5) As Byte
        ' Addr is assigned to a Byte, so any value above 255 fails with an overflow.
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &H64
        Arr(4) = &H0
        Arr(5) = &H8
        SingleSearch = AddCrc(Arr)
    End Function

    ''' <summary>
    ''' 读取实际基本电参数
    ''' </summary>
    ''' <param name="Addr">表地址</param>
    Public Function ReadRealBasicPara(ByVal Addr As Integer) As Byte()
        ' Ten registers from 0x0000 give a reply of 3 + 20 + 2 = 25 bytes. ReadLCBasicPara's reply
        ' has the same length, so CommandName is what tells the two apart.
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &H0
        Arr(4) = &H0
        Arr(5) = &HA
        ReadRealBasicPara = AddCrc(Arr)
    End Function

    ''' <summary>
    ''' 读取实际电能
    ''' </summary>
    ''' <param name="Addr">表地址</param>
    Public Function ReadRealElec(ByVal Addr As Integer) As Byte()
        ' Eight registers from 0x000C give a 21-byte reply. Search, 读取参数 and the other energy
        ' reads share that length.
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &HC
        Arr(4) = &H0
        Arr(5) = &H8
        ReadRealElec = AddCrc(Arr)
    End Function

    ''' <summary>
    ''' 读取LC电能标准下基本电参数
    ''' </summary>
    ''' <param name="Addr">表地址</param>
    Public Function ReadLCBasicPara(ByVal Addr As Integer) As Byte()
        ' This is the same ten-register size as ReadRealBasicPara, starting at 0x0080, so its
        ' reply is also 25 bytes.
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &H80
        Arr(4) = &H0
        Arr(5) = &HA
        ReadLCBasicPara = AddCrc(Arr)
    End Function

    ''' <summary>
    ''' 读取LC格式电能
    ''' </summary>
    ''' <param name="Addr">表地址</param>
    Public Function ReadLCElec(ByVal Addr As Integer) As Byte()
        ' Eight registers from 0x008C, the same block that ClearLCElec overwrites with zeros.
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &H8C
        Arr(4) = &H0
        Arr(5) = &H8
        ReadLCElec = AddCrc(Arr)
    End Function

    ''' <summary>
    ''' 清除LC电能
    ''' </summary>
    ''' <param name="Addr">表地址</param>
    Public Function ClearLCElec(ByVal Addr As Integer) As Byte()
        ' Writes eight registers at 0x008C. There are seven header bytes (address, 0x10, start,
        ' count, byte count 16), then 16 zero data bytes, 23 bytes before AddCrc.
        Dim Arr(22) As Byte
        Arr(0) = Addr
        Arr(1) = &H10
        Arr(2) = &H0
        Arr(3) = &H8C
        Arr(4) = &H0
        Arr(5) = &H8
        Arr(6) = &H10
        For i = 0 To 15
            Arr(7 + i) = &H0
        Next
        ClearLCElec = AddCrc(Arr)
    End Function


    ''' <summary>
    ''' 读取标准电能下基本电参数
    ''' </summary>
    ''' <param name="Addr">表地址</param>
    Public Function ReadStandardBasicPara(ByVal Addr As Integer) As Byte()
        ' Thirty registers (0x1E) from 0x00A8 give a 3 + 60 + 2 = 65-byte reply. It is the only
        ' reply of that length, so DealData decodes it without looking at CommandName.
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &HA8
        Arr(4) = &H0
        Arr(5) = &H1E
        ReadStandardBasicPara = AddCrc(Arr)
    End Function

    ''' <summary>
    ''' 读取标准电能
    ''' </summary>
    ''' <param name="Addr">表地址</param>
    Public Function ReadStandardElec(ByVal Addr As Integer) As Byte()
        ' Eight registers from 0x00C6, answered by a 21-byte reply.
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &HC6
        Arr(4) = &H0
        Arr(5) = &H8
        ReadStandardElec = AddCrc(Arr)
    End Function

    ''' <summary>
    ''' 读取电能存储-清零前
    ''' </summary>
    ''' <param name="Addr">表地址</param>
    Public Function ReadElecBeforeClear(ByVal Addr As Integer) As Byte()
        ' Eight registers from 0x00CE. DealData decodes this reply only when CommandName is
        ' 读取清零前电能存储.
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &HCE
        Arr(4) = &H0
        Arr(5) = &H8
        ReadElecBeforeClear = AddCrc(Arr)
    End Function

    ''' <summary>
    ''' 读取参数
    ''' </summary>
    ''' <param name="Addr">表地址</param>
    Public Function ReadPara(ByVal Addr As Integer) As Byte()
        ' Reads back the eight registers from 0x0067 that SetPara writes. In the 21-byte reply,
        ' the byte SetPara puts in Arr(n) comes back at Data(n - 4).
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &H67
        Arr(4) = &H0
        Arr(5) = &H8
        ReadPara = AddCrc(Arr)
    End Function

    ''' <summary>
    ''' 设置参数
    ''' </summary>
    ''' <param name="Addr">表地址</param>
    Public Function SetPara(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        ' Writes eight registers at 0x0067. Bytes 0 to 6 are the header with byte count 16, and
        ' bytes 7 to 22 are the register data, each register high byte first.
        Dim Arr(22) As Byte
        Arr(0) = Addr
        Arr(1) = &H10
        Arr(2) = &H0
        Arr(3) = &H67
        Arr(4) = &H0
        Arr(5) = &H8
        Arr(6) = &H10
        Arr(7) = &H0
        Arr(8) = Val(Addr) '表地址高字节
        Dim ParaStr As String = ""
        ' Parity indices 0, 1 and 2 become the bit strings that DealData's 读取参数 branch maps back
        ' to the same index.
        Select Case mv.ParityIndex
            Case 0
                ParaStr = "0000"
            Case 1
                ParaStr = "0001"
            Case 2
                ParaStr = "0010"
        End Select
        ParaStr = BCDToHex(ParaStr)
        ' The text is parsed as a hexadecimal Long and then narrowed to one byte.
        Arr(9) = Val("&H" & ParaStr & "&") '表参数1

        ' BtlIndex 0 to 4 is sent as 3 to 7. For example, index 2 gives "5", parsed as &H5, and
        ' 读取参数 maps the bits 0101 back to index 2. Trim drops the leading space that Str puts
        ' before positive numbers.
        ParaStr = Trim(Str(CStr(mv.BtlIndex + 3)))
        Arr(10) = Val("&H" & ParaStr & "&") '表参数2

        ' Each 16-bit value goes high byte first: Ubb 380 gives 380 \ 256 = 1 and 380 Mod 256 =
        ' 124. A value above 65535 makes the high byte exceed 255, and the Byte assignment then
        ' throws an overflow.
        Arr(11) = Val(mv.Ubb) \ 256 '额定电压 UBB高字节
        Arr(12) = Val(mv.Ubb) Mod 256 '额定电压 UBB低字节
        Arr(13) = Val(mv.Ibb) \ 256 '额定电流 IBB高字节
        Arr(14) = Val(mv.Ibb) Mod 256 '额定电流 IBB低字节
        ' IsParaZx True is sent as 0. Search and 读取参数 read this same byte back into IsBB, where 0
        ' means True.
        If mv.IsParaZx = True Then
            Arr(15) = 0
        Else
            Arr(15) = 1
        End If
        ' XxTime is a Double assigned to one byte, so it is rounded and must lie between 0 and
        ' 255.
        Arr(16) = mv.XxTime 'LCD背光延时时间
        Arr(17) = Val(mv.ScreenLockTime) \ 256
        Arr(18) = Val(mv.ScreenLockTime) Mod 256

        ' The flag goes in the low byte of register 0x006D. Arr(19) and Arr(21), the high bytes of
        ' the last two registers, keep the zero the array starts with.
        If mv.IsWarn = True Then
            Arr(20) = 1 '开启保护
        Else
            Arr(20) = 0 '关闭保护
        End If
        ' Sent in the low byte of the last register; 读取参数 reads it back from Data(18).
        Arr(22) = mv.ElecMeasureIndex
        SetPara = AddCrc(Arr)
    End Function

    ''' <summary>
    ''' 读取现场预置-I报警上限和IN报警上限
    ''' </summary>
    ''' <param name="Addr">表地址</param>
    Public Function ReadILimit(ByVal Addr As Integer) As Byte()
        ' Six registers from 0x006F give a 3 + 12 + 2 = 17-byte reply, which DealData matches by
        ' length alone.
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &H6F
        Arr(4) = &H0
        Arr(5) = &H6
        ReadILimit = AddCrc(Arr)
    End Function

    ''' <summary>
    ''' 设置电流上限
    ''' </summary>
    ''' <param name="Addr">表地址</param>
    Public Function SetIlimit(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        ' Writes six 16-bit limits at 0x006F: seven header bytes with byte count 12, then the
        ' limits high byte first, 19 bytes before AddCrc.
        Dim Arr(18) As Byte
        Arr(0) = Addr
        Arr(1) = &H10
        Arr(2) = &H0
        Arr(3) = &H6F
        Arr(4) = &H0
        Arr(5) = &H6
        Arr(6) = &HC
        ' ArrIWarnLimit must hold at least six entries, or the indexer throws. Entry i goes to
        ' Arr(7 + 2i) and Arr(8 + 2i), so a limit of 1500 becomes the bytes 5 and 220.
        For i = 0 To 5
            Arr(7 + i * 2) = Val(mv.ArrIWarnLimit(i)) \ 256
            Arr(8 + i * 2) = Val(mv.ArrIWarnLimit(i)) Mod 256
        Next
        SetIlimit = AddCrc(Arr)
    End Function


    ''' <summary>
    ''' 读取设备基本参数
    ''' </summary>
    ''' <param name="Addr">表地址</param>
    Public Function ReadModelBasicPara(ByVal Addr As Integer) As Byte()
        ' Two registers from 0x0075 give a 9-byte reply, the same length as ReadDW's reply.
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &H75
        Arr(4) = &H0
        Arr(5) = &H2
        ReadModelBasicPara = AddCrc(Arr)
    End Function

    ''' <summary>
    ''' 设置设备基本参数
    ''' </summary>
    ''' <param name="Addr">表地址</param>
    Public Function SetModelBasicPara(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        ' Writes two registers at 0x0075 with byte count 4. The first register is 0 followed by
        ' McIndex, and the second is the password.
        Dim Arr(10) As Byte
        Arr(0) = Addr
        Arr(1) = &H10
        Arr(2) = &H0
        Arr(3) = &H75
        Arr(4) = &H0
        Arr(5) = &H2
        Arr(6) = &H4
        Arr(7) = &H0
        Arr(8) = mv.McIndex 'BCD十进制
        ' pwd becomes four hex digits split into two bytes: 4660 is Hex 1234, which gives &H12 and
        ' &H34. The implicit string-to-Byte conversion accepts the &H prefix. Larger values keep
        ' only their last four hex digits.
        Dim str As String = Strings.Right("0000" & Hex(mv.pwd), 4)
        Arr(9) = "&H" & Left(str, 2)
        Arr(10) = "&H" & Right(str, 2)
        SetModelBasicPara = AddCrc(Arr)
    End Function

    ''' <summary>
    ''' 读取单位开关
    ''' </summary>
    ''' <param name="Addr">表地址</param>
    Public Function ReadDW(ByVal Addr As Integer) As Byte()
        ' Two registers from 0x000A give a 9-byte reply, and DealData stores its decoding in
        ' DWValue.
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &HA
        Arr(4) = &H0
        Arr(5) = &H2
        ReadDW = AddCrc(Arr)
    End Function

    ''' <summary>
    ''' 数据解析
    ''' </summary>
    Public Function DealData(ByVal Data() As Byte, ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        ' A reply that fails JudgeCheck gives Nothing instead of a ModuleValue.
        If JudgeCheck(Data) = True Then
            Dim mv As New ModuleValue
            ' Multiplying by num, a Double, first makes the byte products Double. This keeps a
            ' term such as Data(3) * 16777216 from overflowing Integer when the byte is above 127.
            Dim num As Double = 1
            ' Any function code, length or CommandName not handled below leaves DataType at 0, a
            ' value that no CommandType member uses.
            Select Case Data(1)
                '-----------------功能码不一样解析不一样
                Case &H3
                    ' A read reply is 3 header bytes, 2 bytes per register and 2 trailing bytes,
                    ' so its length gives the register count: 21 for eight, 25 for ten, 65 for
                    ' thirty, 17 for six and 9 for two.
                    Select Case Data.Length
                        Case 21
                            ' The caller must have set CommandName to the pending request's name
                            ' before this reply is decoded.
                            If CommandName = "单台搜索" Then
                                mv.DataType = CommandType.SingleSearch
                                ' The search reads from 0x0064, three registers before 读取参数's
                                ' 0x0067, so each shared field sits six bytes later. The address
                                ' at Data(10) matches Data(4) there, Ubb at Data(13) matches
                                ' Data(7), and the flag at Data(17) matches Data(11).
                                mv.Addr = Data(10)
                                ' The byte is taken as two decimal digits joined by a dot: 12
                                ' gives "V1.2" and 5 gives "V0.5". A value above 99 keeps only its
                                ' last two digits.
                                mv.Bbh = "V" & Strings.Left(Strings.Right("00" & Data(4), 2), 1) & "." & Strings.Right(Strings.Right("00" & Data(4), 2), 1)
                                mv.U0 = num * Data(5) * 256 + Data(6)
                                mv.I0 = num * Data(7) * 256 + Data(8)
                                mv.Ubb = num * Data(13) * 256 + Data(14)
                                mv.Ibb = num * Data(15) * 256 + Data(16)
                                If Data(17) = 1 Then
                                    mv.IsBB = False
                                Else
                                    mv.IsBB = True
                                End If
                                ' LC replies read this flag, not a field of their own object. It
                                ' stays False, so no ratio is applied, until a search or 读取参数
                                ' reply has been decoded.
                                IsBBValue = mv.IsBB
                            ElseIf CommandName = "读取实际电能" Or CommandName = "读取清零前电能存储" Or CommandName = "读取标准电能" Then
                                If CommandName = "读取实际电能" Then
                                    mv.DataType = CommandType.ReadRealElec
                                ElseIf CommandName = "读取清零前电能存储" Then
                                    mv.DataType = CommandType.ReadElecBeforeClear
                                ElseIf CommandName = "读取标准电能" Then
                                    mv.DataType = CommandType.ReadStandardElec
                                End If
                                mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                Dim ValueHsh As New Dictionary(Of String, String)
                                Dim value As Double = 0
                                Dim str As String = ""
                                '----正向有功总电能------
                                value = (num * Data(3) * 16777216 + num * Data(4) * 65536 + num * Data(5) * 256 + num * Data(6)) / 1000
                                str = Format(value, "#0.000")
                                str = str & ",kWh," & mv.GatherTime
                                ' Every entry is stored as the value, unit and GatherTime joined
                                ' by commas, keyed by the quantity's name.
                                ValueHsh.Add("正向有功总电能", str)

                                '----反向有功总电能------
                                value = (num * Data(7) * 16777216 + num * Data(8) * 65536 + num * Data(9) * 256 + num * Data(10)) / 1000
                                str = Format(value, "#0.000")
                                str = str & ",kWh," & mv.GatherTime
                                ValueHsh.Add("反向有功总电能", str)

                                '----正向无功总电能------
                                value = (num * Data(11) * 16777216 + num * Data(12) * 65536 + num * Data(13) * 256 + num * Data(14)) / 1000
                                str = Format(value, "#0.000")
                                str = str & ",kvarh," & mv.GatherTime
                                ValueHsh.Add("正向无功总电能", str)

                                '----反向无功总电能------
                                value = (num * Data(15) * 16777216 + num * Data(16) * 65536 + num * Data(17) * 256 + num * Data(18)) / 1000
                                str = Format(value, "#0.000")
                                str = str & ",kvarh," & mv.GatherTime
                                ValueHsh.Add("反向无功总电能", str)
                                mv.ValueHsh = ValueHsh
                            ElseIf CommandName = "读取LC格式电能" Then
                                mv.DataType = CommandType.ReadLCElec
                                mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                Dim ValueHsh As New Dictionary(Of String, String)
                                Dim value As Double = 0
                                Dim str As String = ""
                                ' LC counts are scaled by the U0 and I0 the caller passes in, not
                                ' by values in this reply, and also by Ubb * Ibb when the shared
                                ' ratio flag is set.
                                Dim beishu As Double = 1
                                If IsBBValue = True Then
                                    beishu = beishu * Ubb * Ibb
                                End If
                                '----正向有功总电能------
                                value = num * Data(3) * 16777216 + num * Data(4) * 65536 + num * Data(5) * 256 + num * Data(6)
                                ' A count of 8000000 with U0 250, I0 5 and no ratio gives 8000000
                                ' * 250 * 5 / 8000000 = 1250.00000 kWh.
                                value = value * U0 * I0 * beishu / 8000000
                                str = Format(value, "#0.00000")
                                str = str & ",kWh," & mv.GatherTime
                                ValueHsh.Add("正向有功总电能", str)

                                '----反向有功总电能------
                                value = num * Data(7) * 16777216 + num * Data(8) * 65536 + num * Data(9) * 256 + num * Data(10)
                                value = value * U0 * I0 * beishu / 8000000
                                str = Format(value, "#0.00000")
                                str = str & ",kWh," & mv.GatherTime
                                ValueHsh.Add("反向有功总电能", str)

                                '----正向无功总电能------
                                value = num * Data(11) * 16777216 + num * Data(12) * 65536 + num * Data(13) * 256 + num * Data(14)
                                value = value * U0 * I0 * beishu / 8000000
                                str = Format(value, "#0.00000")
                                str = str & ",kvarh," & mv.GatherTime
                                ValueHsh.Add("正向无功总电能", str)

                                '----反向无功总电能------
                                value = num * Data(15) * 16777216 + num * Data(16) * 65536 + num * Data(17) * 256 + num * Data(18)
                                value = value * U0 * I0 * beishu / 8000000
                                str = Format(value, "#0.00000")
                                str = str & ",kvarh," & mv.GatherTime
                                ValueHsh.Add("反向无功总电能", str)
                                mv.ValueHsh = ValueHsh
                            ElseIf CommandName = "读取参数" Then
                                mv.DataType = CommandType.ReadPara
                                ' Fields sit at Data(n - 4) for SetPara's Arr(n), so the address
                                ' written at Arr(8) is read here.
                                mv.Addr = Data(4)
                                Dim str As String = ""
                                ' Only the low hex digit of Data(6) goes to ZHuanHuan. Its last
                                ' four characters are compared with the patterns 0011 to 0111,
                                ' which SetPara sends for indices 0 to 4, and any other pattern
                                ' leaves BtlIndex at 0.
                                str = Right("00" & Hex(Data(6)), 2) '字节一
                                str = ZHuanHuan(Right(str, 1))
                                Dim btl As String = Strings.Right(str, 4)
                                Select Case btl
                                    Case "0011"
                                        mv.BtlIndex = 0
                                    Case "0100"
                                        mv.BtlIndex = 1
                                    Case "0101"
                                        mv.BtlIndex = 2
                                    Case "0110"
                                        mv.BtlIndex = 3
                                    Case "0111"
                                        mv.BtlIndex = 4
                                End Select

                                ' The parity index comes the same way from the low hex digit of
                                ' Data(5). A pattern other than the three listed leaves
                                ' ParityIndex at 0.
                                str = Right("00" & Hex(Data(5)), 2) '字节一
                                str = ZHuanHuan(Right(str, 1))
                                Dim parity As String = Strings.Right(str, 4)
                                Select Case parity
                                    Case "0000"
                                        mv.ParityIndex = 0
                                    Case "0001"
                                        mv.ParityIndex = 1
                                    Case "0010"
                                        mv.ParityIndex = 2
                                End Select
                                mv.Ubb = num * Data(7) * 256 + Data(8)
                                mv.Ibb = num * Data(9) * 256 + Data(10)
                                ' Data(11) feeds two flags. A value of 1 makes IsParaZx and IsBB
                                ' both False, 0 makes both True, and any other value gives
                                ' IsParaZx True with IsBB False.
                                If Data(11) = 1 Then
                                    mv.IsParaZx = False
                                Else
                                    mv.IsParaZx = True
                                End If
                                If Data(11) = 0 Then
                                    mv.IsBB = True
                                Else
                                    mv.IsBB = False
                                End If
                                IsBBValue = mv.IsBB
                                mv.XxTime = Data(12)
                                ' A 16-bit value, matching the two bytes SetPara sends in Arr(17)
                                ' and Arr(18).
                                mv.ScreenLockTime = num * Data(13) * 256 + Data(14)
                                ' This is the low byte SetPara fills from IsWarn in Arr(20).
                                If CInt(Data(16)) = 1 Then
                                    mv.IsWarn = True
                                Else
                                    mv.IsWarn = False
                                End If
                                mv.ElecMeasureIndex = Data(18)
                            End If
                            ' After the name is cleared, the next 21-byte reply is decoded only if
                            ' the caller sets a new name. Otherwise it matches no branch and keeps
                            ' DataType 0.
                            CommandName = ""
                        Case 25
                            '--------------------读取基本电参数L - LC格式（25字节)--------------
                            If CommandName = "读取实际基本电参数" Then
                                mv.DataType = CommandType.ReadRealBasicPara
                                mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                Dim ValueHsh As New Dictionary(Of String, String)
                                Dim value As Double = 0
                                Dim str As String = ""
                                '-- UA --
                                value = num * Data(3) * 256 + Data(4)
                                value = value / 10000 * 10 ^ DWValue.USign
                                str = Format(value, "#0.00")
                                str = str & ",V," & mv.GatherTime
                                ValueHsh.Add("A相电压", str)

                                '-- UB --
                                value = num * Data(5) * 256 + Data(6)
                                value = value / 10000 * 10 ^ DWValue.USign
                                str = Format(value, "#0.00")
                                str = str & ",V," & mv.GatherTime
                                ValueHsh.Add("B相电压", str)

                                '-- UC --
                                value = num * Data(7) * 256 + Data(8)
                                value = value / 10000 * 10 ^ DWValue.USign
                                str = Format(value, "#0.00")
                                str = str & ",V," & mv.GatherTime
                                ValueHsh.Add("C相电压", str)

                                '-- IA --
                                value = num * Data(9) * 256 + Data(10)
                                ' Currents use the Isign exponent of the last 读取单位 reply in the
                                ' same way.
                                value = value / 10000 * 10 ^ DWValue.Isign
                                str = Format(value, "#0.000")
                                str = str & ",A," & mv.GatherTime
                                ValueHsh.Add("A相电流", str)

                                '-- IB --
                                value = num * Data(11) * 256 + Data(12)
                                value = value / 10000 * 10 ^ DWValue.Isign
                                str = Format(value, "#0.000")
                                str = str & ",A," & mv.GatherTime
                                ValueHsh.Add("B相电流", str)

                                '-- IC --
                                value = num * Data(13) * 256 + Data(14)
                                value = value / 10000 * 10 ^ DWValue.Isign
                                str = Format(value, "#0.000")
                                str = str & ",A," & mv.GatherTime
                                ValueHsh.Add("C相电流", str)

                                '-- PA --
                                value = num * Data(15) * 256 + Data(16)
                                ' Power uses the Psign exponent and a further / 1000 to give kW.
                                ' The raw value is unsigned, so the sign comes only from the Pfh
                                ' direction of the last 读取单位 reply, where 1 means negative.
                                value = value / 10000 * (10 ^ DWValue.Psign) / 1000
                                If DWValue.Pfh = 1 Then
                                    value = -1 * value
                                End If
                                ' The power, power factor and frequency entries are stamped with a
                                ' fresh Now reading instead of GatherTime.
                                str = Format(value, "#0.000") & ",kW," & Now.ToString("yyyy-MM-dd HH:mm:ss")
                                ValueHsh.Add("有功功率", str)
                                '-- QA --
                                value = num * Data(17) * 256 + Data(18)
                                ' Reactive power also uses the Psign exponent, and its sign comes
                                ' from Qfh.
                                value = value / 10000 * (10 ^ DWValue.Psign) / 1000
                                If DWValue.Qfh = 1 Then
                                    value = -1 * value
                                End If
                                str = Format(value, "#0.000") & ",kvar," & Now.ToString("yyyy-MM-dd HH:mm:ss")
                                ValueHsh.Add("无功功率", str)
                                '-- COSA --
                                value = BMData(num * Data(19), Data(20))
                                str = value / 10000
                                str = str & ",," & Now.ToString("yyyy-MM-dd HH:mm:ss")
                                ValueHsh.Add("功率因数", str)
                                '----频率-----
                                value = num * Data(21) * 256 + Data(22)
                                ' Frequency is in hundredths: raw 5000 gives 50.00 Hz.
                                value = value / 100
                                str = Format(value, "0.00")
                                str = str & ",Hz," & Now.ToString("yyyy-MM-dd HH:mm:ss")
                                ValueHsh.Add("频率", str)
                                mv.ValueHsh = ValueHsh
                            ElseIf CommandName = "读取LC格式基本电参数" Then
                                mv.DataType = CommandType.ReadLCBasicPara
                                mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                Dim ValueHsh As New Dictionary(Of String, String)
                                Dim value As Double = 0
                                Dim str As String = ""
                                '-- UA --
                                Dim beishu As Double = U0 / 10000
                                If IsBBValue = True Then
                                    beishu = beishu * Ubb
                                End If
                                value = num * Data(3) * 256 + Data(4)
                                value = value * beishu
                                str = Format(value, "#0.00") & ",V," & mv.GatherTime
                                ValueHsh.Add("A相电压", str)

                                '-- UB --
                                value = num * Data(5) * 256 + Data(6)
                                value = value * beishu
                                str = Format(value, "#0.00") & ",V," & mv.GatherTime
                                ValueHsh.Add("B相电压", str)

                                '-- UC --
                                value = num * Data(7) * 256 + Data(8)
                                value = value * beishu
                                str = Format(value, "#0.00") & ",V," & mv.GatherTime
                                ValueHsh.Add("C相电压", str)

                                '-- IA --
                                beishu = I0 / 10000
                                If IsBBValue = True Then
                                    beishu = beishu * Ibb
                                End If
                                value = num * Data(9) * 256 + Data(10)
                                value = value * beishu
                                str = Format(value, "#0.000") & ",A," & mv.GatherTime
                                ValueHsh.Add("A相电流", str)

                                '-- IB --
                                value = num * Data(11) * 256 + Data(12)
                                value = value * beishu
                                str = Format(value, "#0.000") & ",A," & mv.GatherTime
                                ValueHsh.Add("B相电流", str)

                                '-- IC --
                                value = num * Data(13) * 256 + Data(14)
                                value = value * beishu
                                str = Format(value, "#0.000") & ",A," & mv.GatherTime
                                ValueHsh.Add("C相电流", str)

                                '-- PA --
                                value = BM(num * Data(15), Data(16))
                                ' The power factor is I0 * U0 / 10000 / 1000 * 3, times Ubb * Ibb
                                ' when the ratio flag is set. A BM result of 10000 with U0 250 and
                                ' I0 5 gives 10000 * 0.000375 = 3.750 kW.
                                beishu = I0 * U0 / 10000 / 1000 * 3
                                If IsBBValue = True Then
                                    beishu = beishu * Ubb * Ibb
                                End If
                                value = value * beishu
                                str = Format(value, "#0.000") & ",kW," & mv.GatherTime
                                ValueHsh.Add("有功功率", str)
                                '-- QA --
                                value = BM(num * Data(17), Data(18))
                                ' Reactive power reuses the power factor computed for active
                                ' power.
                                value = value * beishu
                                str = Format(value, "#0.000") & ",kvar," & mv.GatherTime
                                ValueHsh.Add("无功功率", str)
                                '-- COSA --
                                value = BMData(num * Data(19), Data(20))
                                ' Unlike the real-parameter branch, this result is divided by
                                ' 10000 and formatted to four decimals.
                                value = value / 10000
                                str = Format(value, "#0.0000") & ",," & mv.GatherTime
                                ValueHsh.Add("功率因数", str)
                                '----频率-----
                                value = num * Data(21) * 256 + Data(22)
                                value = value / 100
                                str = Format(value, "#0.00") & ",Hz," & mv.GatherTime
                                ValueHsh.Add("频率", str)
                                mv.ValueHsh = ValueHsh
                            End If
                            ' The name is cleared here too, so each 25-byte reply needs its own
                            ' CommandName.
                            CommandName = ""

                        ' This branch neither checks CommandName nor clears it.
                        Case 65
                            mv.DataType = CommandType.ReadStandardBasicPara
                            mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            Dim ValueHsh As New Dictionary(Of String, String)
                            Dim value As Double = 0
                            Dim str As String = ""
                            '-- UA --
                            value = num * Data(3) * 256 + Data(4)
                            value = value / 10
                            str = Format(value, "#0.0") & ",V," & mv.GatherTime
                            ValueHsh.Add("A相电压", str)
                            '-- UB --
                            value = num * Data(5) * 256 + Data(6)
                            value = value / 10
                            str = Format(value, "#0.0") & ",V," & mv.GatherTime
                            ValueHsh.Add("B相电压", str)
                            '-- UC --
                            value = num * Data(7) * 256 + Data(8)
                            value = value / 10
                            str = Format(value, "#0.0") & ",V," & mv.GatherTime
                            ValueHsh.Add("C相电压", str)
                            '-- UAB --
                            value = num * Data(9) * 256 + Data(10)
                            value = value / 10
                            str = Format(value, "#0.0") & ",V," & mv.GatherTime
                            ValueHsh.Add("AB线电压", str)
                            '-- UBC --
                            value = num * Data(11) * 256 + Data(12)
                            value = value / 10
                            str = Format(value, "#0.0") & ",V," & mv.GatherTime
                            ValueHsh.Add("BC线电压", str)
                            '-- UCA --
                            value = num * Data(13) * 256 + Data(14)
                            value = value / 10
                            str = Format(value, "#0.0") & ",V," & mv.GatherTime
                            ValueHsh.Add("CA线电压", str)
                            '-- IA --
                            value = num * Data(15) * 16777216 + num * Data(16) * 65536 + num * Data(17) * 256 + num * Data(18)
                            value = value / 1000
                            str = Format(value, "#0.000") & ",A," & mv.GatherTime
                            ValueHsh.Add("A相电流", str)
                            '-- IB --
                            value = num * Data(19) * 16777216 + num * Data(20) * 65536 + num * Data(21) * 256 + num * Data(22)
                            value = value / 1000
                            str = Format(value, "#0.000") & ",A," & mv.GatherTime
                            ValueHsh.Add("B相电流", str)
                            '-- IC --
                            value = num * Data(23) * 16777216 + num * Data(24) * 65536 + num * Data(25) * 256 + num * Data(26)
                            value = value / 1000
                            str = Format(value, "#0.000") & ",A," & mv.GatherTime
                            ValueHsh.Add("C相电流", str)
                            '-- PAB --
                            value = BMData4(Data(27), Data(28), Data(29), Data(30))
                            value = value / 1000
                            str = Format(value, "#0.000") & ",kW," & mv.GatherTime
                            ValueHsh.Add("总有功功率", str)
                            '-- PA --
                            value = BMData4(Data(31), Data(32), Data(33), Data(34))
                            value = value / 1000
                            str = Format(value, "#0.000") & ",kW," & mv.GatherTime
                            ValueHsh.Add("A相有功功率", str)
                            '-- PB --
                            value = BMData4(Data(35), Data(36), Data(37), Data(38))
                            value = value / 1000
                            str = Format(value, "#0.000") & ",kW," & mv.GatherTime
                            ValueHsh.Add("B相有功功率", str)
                            '-- PC --
                            value = BMData4(Data(39), Data(40), Data(41), Data(42))
                            value = value / 1000
                            str = Format(value, "#0.000") & ",kW," & mv.GatherTime
                            ValueHsh.Add("C相有功功率", str)
                            '-- QAB --
                            value = BMData4(Data(43), Data(44), Data(45), Data(46))
                            value = value / 1000
                            str = Format(value, "#0.000") & ",kvar," & mv.GatherTime
                            ValueHsh.Add("总无功功率", str)
                            '-- QA --
                            value = BMData4(Data(47), Data(48), Data(49), Data(50))
                            value = value / 1000
                            str = Format(value, "#0.000") & ",kvar," & mv.GatherTime
                            ValueHsh.Add("A相无功功率", str)
                            '-- QB --
                            value = BMData4(Data(51), Data(52), Data(53), Data(54))
                            value = value / 1000
                            str = Format(value, "#0.000") & ",kvar," & mv.GatherTime
                            ValueHsh.Add("B相无功功率", str)
                            '-- QC --
                            value = BMData4(Data(55), Data(56), Data(57), Data(58))
                            value = value / 1000
                            str = Format(value, "#0.000") & ",kvar," & mv.GatherTime
                            ValueHsh.Add("C相无功功率", str)
                            '-- COSAB --
                            value = BMData(num * Data(59), Data(60))
                            value = value / 1000
                            str = Format(value, "#0.0000") & ",," & mv.GatherTime
                            ValueHsh.Add("总功率因数", str)
                            '----频率-----
                            value = num * Data(61) * 256 + Data(62)
                            value = value / 100
                            str = Format(value, "#0.00") & ",Hz," & mv.GatherTime
                            ValueHsh.Add("频率", str)
                            mv.ValueHsh = ValueHsh
                        ' The six-register limit reply is matched by length alone, without
                        ' CommandName. Limit i is Data(3 + 2i) * 256 + Data(4 + 2i), stored as a
                        ' Double in the same order that SetIlimit writes them.
                        Case 17
                            mv.DataType = CommandType.ReadILimit
                            For i = 0 To 5
                                mv.ArrIWarnLimit.Add(num * Data(3 + i * 2) * 256 + num * Data(4 + i * 2))
                            Next

                        ' Two-register replies are told apart only by CommandName.
                        Case 9
                            If CommandName = "读取设备基本参数" Then
                                mv.DataType = CommandType.ReadModelBasicPara
                                mv.McIndex = Data(4)
                                ' The 16-bit password becomes decimal text, and only its last four
                                ' characters are kept: 4660 stays 4660, while 12345 would become
                                ' 2345.
                                Dim pwd As Double = num * Data(5) * 256 + Data(6)
                                mv.pwd = Right("0000" & pwd, 4)

                            ElseIf CommandName = "读取单位" Then
                                mv.DataType = CommandType.ReadDW
                                mv.USign = Data(3)
                                mv.Isign = Data(4)
                                mv.Psign = Data(5)
                                ' Both hex digits of Data(6) go through ZHuanHuan and are joined,
                                ' high digit first. Characters 8 down to 5 give the A, B, C and
                                ' total active directions, and 4 down to 1 give the reactive ones,
                                ' each converted from text to Integer.
                                Dim str As String = Right("00" & Hex(Data(6)), 2) '字节一
                                str = ZHuanHuan(Strings.Left(str, 1)) & ZHuanHuan(Strings.Right(str, 1))
                                mv.Pafh = Mid(str, 8, 1)
                                mv.Pbfh = Mid(str, 7, 1)
                                mv.Pcfh = Mid(str, 6, 1)
                                mv.Pfh = Mid(str, 5, 1)

                                mv.Qafh = Mid(str, 4, 1)
                                mv.Qbfh = Mid(str, 3, 1)
                                mv.Qcfh = Mid(str, 2, 1)
                                mv.Qfh = Mid(str, 1, 1)
                                ' The whole object becomes the shared DWValue. The 读取实际基本电参数
                                ' branch reads its USign, Isign, Psign, Pfh and Qfh.
                                DWValue = mv
                            End If
                            ' Cleared so that a later 9-byte reply is not decoded under this
                            ' command's name.
                            CommandName = ""
                    End Select

                ' A write reply echoes the start register in Data(2) and Data(3). Joined as four
                ' hex digits, they name the command: 00 8C gives "008C" for ClearLCElec. Any other
                ' register leaves DataType at 0.
                Case &H10
                    Dim temp As String = Right("00" & Hex(Data(2)), 2) & Right("00" & Hex(Data(3)), 2)
                    Select Case temp
                        Case "008C"
                            mv.DataType = CommandType.ClearLCElec
                        Case "0067"
                            mv.DataType = CommandType.SetPara
                        Case "006F"
                            mv.DataType = CommandType.SetIlimit
                        Case "0075"
                            mv.DataType = CommandType.SetModelBasicPara
                    End Select
            End Select
            Return mv
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Members start at 1, so the default 0 in a new ModuleValue's DataType marks a reply that
    ''' matched no branch.
    ''' </summary>
    Public Enum CommandType
        SingleSearch = 1
        ReadRealBasicPara
        ReadRealElec
        ReadLCBasicPara
        ReadLCElec
        ClearLCElec
        ReadStandardBasicPara
        ReadStandardElec
        ReadElecBeforeClear
        ReadPara
        SetPara
        ReadILimit
        SetIlimit
        ReadModelBasicPara
        SetModelBasicPara
        ReadDW
    End Enum

    ''' <summary>
    ''' Carries both the settings that the Set methods encode and the fields that DealData fills,
    ''' with one new object for each decoded reply.
    ''' </summary>
    Public Class ModuleValue
        Public DataType As CommandType
        Public BtlIndex As Integer '表参数二索引
        Public ParityIndex As Integer '表参数一索引
        Public Bbh As String '线路板软件版本
        Public IsBB As Boolean '是否使用变比
        Public Addr As Integer '表地址
        ''' <summary>
        ''' These defaults hold on every new object. The search branch sets all four from its reply,
        ''' and 读取参数 sets Ubb and Ibb.
        ''' </summary>
        Public U0 As Integer = 250 'U0
        Public I0 As Integer = 5 'I0
        Public Ubb As Integer = 1 '额定电压UBB
        Public Ibb As Integer = 1 '额定电流IBB
        Public WorkTypeIndex As Integer '工作方式索引
        Public GnmIndex As Integer '功能码索引
        ''' <summary>
        ''' Entries are "value,unit,time" strings keyed by quantity name. The power factor entries
        ''' have an empty unit.
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String)
        Public GatherTime As String '采集时间
        ''' <summary>
        ''' SetPara sends this as one byte, and 读取参数 reads it back from one byte.
        ''' </summary>
        Public XxTime As Double
        Public ScreenLockTime As Double '屏幕锁定时间
        Public IsParaZx As Boolean = True '是否参数自锁 
        Public IsWarn As Boolean = True '是否开启保护
        Public ElecMeasureIndex As Integer

        ''' <summary>
        ''' Holds the limits in register order: SetIlimit sends the first six, and a 17-byte reply
        ''' appends six.
        ''' </summary>
        Public ArrIWarnLimit As New ArrayList

        Public McIndex As Integer '读取设备参数的设备型号索引
        ''' <summary>
        ''' SetPara's counterpart SetModelBasicPara sends this as four hex digits, while 读取设备基本参数
        ''' stores the decimal value of the two reply bytes.
        ''' </summary>
        Public pwd As Integer '读取设备参数的密码
        ''' <summary>
        ''' These are powers of ten for the 读取实际基本电参数 readings, and they take effect only through
        ''' the shared DWValue.
        ''' </summary>
        Public USign As Integer '电压单位符号
        Public Isign As Integer '电流单位符号
        Public Psign As Integer '功率单位符号
        ''' <summary>
        ''' Each direction is set from one text character of a 读取单位 reply. Pfh and Qfh equal to 1
        ''' negate the active and reactive power.
        ''' </summary>
        Public Pafh As Integer 'A相有功功率方向 
        Public Pbfh As Integer 'B相有功功率方向 
        Public Pcfh As Integer 'C相有功功率方向 
        Public Pfh As Integer '有功功率总方向 
        Public Qafh As Integer 'A相无功功率方向 
        Public Qbfh As Integer 'B相无功功率方向 
        Public Qcfh As Integer 'C相无功功率方向 
        Public Qfh As Integer '无功功率总方向 
    End Class
End Class
