''' <summary>
''' Builds request frames for a multi-channel analog module in three forms and parses the module's
''' replies into a ModuleValue: ASCII text commands, short binary frames with an additive checksum,
''' and a register-style binary frame closed by a CRC from LocalData.CRC. Each builder is stateless:
''' it takes the target address, plus a ModuleValue carrying the new address, Btlindex and
''' UpdateTime for set commands, and returns a string or byte array ready to send. The two DealData
''' overloads decode a reply given as bytes or as text. Several branches choose their meaning from
''' the shared LocalData.CommandName, so that name must match the request just sent before parsing.
''' Read-data values are scaled by the caller's U0 argument, the same kind of value a range reply
''' stores in ModuleValue.U0. Settings round-trip through matching rules: Btlindex is sent plus 3
''' and read back minus 3, and UpdateTime is divided by 6.667 when sent and multiplied back when
''' read.
''' </summary>
Public Class IXTETOR9015

    ''' <summary>
    ''' IXTETOR9015模块的值数据结构
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ModuleValue
        Public Length As Long
        Public ModBtl As String
        Public ModSetting As String
        Public Addr As Integer
        ''' <summary>
        ''' Held as an Integer, so a range result such as 1.5 (raw 150 divided by 100) is rounded on
        ''' assignment and stored as 2.
        ''' </summary>
        Public U0 As Integer '模块量限
        Public LCUnit As String '量程单位
        ''' <summary>
        ''' Zero-based on this side: every builder sends Btlindex + 3 and every parser subtracts 3
        ''' or maps "0011".."0111" back to 0..4.
        ''' </summary>
        Public Btlindex As Integer '波特率值
        Public VerfyIndex As Integer '校验值
        Public ModType As String '模块型号
        ''' <summary>
        ''' Stays 0, which is not a CommandType member, when a reply reaches no branch that sets it,
        ''' so callers can tell an unrecognised but well-formed reply by that value.
        ''' </summary>
        Public DataType As CommandType '数据类型
        Public GatherTime As String '采集时间
        ''' <summary>
        ''' Keys run from "通道0" to "通道11". Each value is "reading,unit,gather time" with the reading
        ''' formatted to three decimals; only read-data replies fill it.
        ''' </summary>
        Public ValueHsh As Dictionary(Of String, String) '模块值
        ''' <summary>
        ''' Kept as text of a whole number. Senders divide it by 6.667 and parsers multiply the
        ''' received byte by about 6.667, so "100" travels as 15 and returns as "100".
        ''' </summary>
        Public UpdateTime As String '更新时间  
    End Class

    ''' <summary>
    ''' 设备信令
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum CommandType
        ''' <summary>
        ''' Only values 1 to 5 are defined; a ModuleValue whose DataType was never assigned holds 0.
        ''' </summary>
        SearchData = 1
        Readpara = 2
        Setpara = 3
        ReadData = 4
        readUI = 5
    End Enum

#Region "串口指令"
    Sub New()
    End Sub

    ''' <summary>
    ''' 搜索数据Asc码
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SearchDataAsc(ByVal Addr As Integer)

        ' Right keeps the last two hex digits, so address 0x1A3 would go out as "A3"; for address
        ' 1 the frame is "$01M" followed by a carriage return.
        Dim Send As String = "$" + Right("00" + Hex(Addr), 2) + "M" + vbCr
        Return Send
    End Function

    ''' <summary>
    ''' 读取参数Asc码
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadParaAsc(ByVal Addr As Integer) As String
        ' Same layout as the search request, with command character "2" instead of "M"; address 10
        ' gives "$0A2" and a carriage return.
        Dim Send As String = "$" + Right("0" + Hex(Addr), 2) + "2" + vbCr
        Return Send
    End Function

    ''' <summary>
    ''' 读量程Asc码
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadUIAsc(ByVal Addr As Integer) As String
        ' Command character "3" after the two-digit hex address; the reply is the ten-character
        ' "!" form handled in the text DealData.
        Dim Send As String = "$" + Right("0" + Hex(Addr), 2) + "3" + vbCr
        Return Send
    End Function

    ''' <summary>
    ''' 设置参数Asc码
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="Mv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetParaAsc(ByVal Addr As Integer, ByVal Mv As ModuleValue) As String
        ' U0 is fixed at 1 here, so the time divisor is the only scaling applied.
        Dim Send As String, UpdateTime As Long, U0 As Double = 1

        ' Layout: "%", old address as two hex digits, new address as two hex digits, "000", then
        ' Btlindex + 3 as a decimal digit; address 1, new address 2 and Btlindex 1 give "%0102" +
        ' "000" + "4".
        Send = "%" + Right("0" + Hex(Addr), 2) + Right("0" + Hex(Mv.Addr), 2) + "000" + Format(Mv.Btlindex + 3, "")
        ' CDbl throws on non-numeric text, whereas SetParaHex uses Val, which yields 0; storing
        ' into a Long rounds, so "100" / 6.667 = 14.9993 becomes 15.
        UpdateTime = (U0 * CDbl(Mv.UpdateTime)) / 6.667
        ' 15 becomes "0F", completing "%01020004" + "0F" + carriage return; results above 255 give
        ' three hex digits and Right keeps only the last two.
        Send = Send + Right("0" + Hex(UpdateTime), 2) + vbCr ''更新时间

        Return Send
    End Function

    ''' <summary>
    ''' 读取数据1ASC码
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadDataAsc1(ByVal Addr As Integer) As String
        ' Shortest read request: "#", two hex address digits, carriage return.
        Dim Send As String = "#" + Right("0" + Hex(Addr), 2) + vbCr
        Return Send
    End Function

    ''' <summary>
    ''' 读取数据2ASC码
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadDataAsc2(ByVal Addr As Integer) As String
        ' Same as ReadDataAsc1 with "U" before the carriage return; the text parser fills channels
        ' 0–7 from a 58-character reply and channels 8–11 from a 30-character one, so a full set
        ' needs both replies merged by the caller.
        Dim Send As String = "#" + Right("0" + Hex(Addr), 2) + "U" + vbCr
        Return Send
    End Function

#End Region


#Region "16进制命令"
    ''' <summary>
    ''' 搜索数据16进制
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SearchDataHex(ByVal Addr As Integer) As Byte()

        ' Frame layout: "L", "W", address, command code, checksum, carriage return (13). Addr is
        ' converted to Byte, so a value outside 0–255 throws an overflow exception.
        Dim Data As Byte() = New Byte(5) {}, Sum As Double = 0, I As Integer
        Data(0) = Asc("L")
        Data(1) = Asc("W")
        Data(2) = Addr
        Data(3) = &H1
        Sum = 0

        ' The checksum covers only the address and command bytes, not the "LW" header; for address
        ' 1 the sum is 1 + 1 = 2, giving the frame 'L','W',1,1,2,13.
        For I = 2 To 3
            Sum = Sum + Data(I)
        Next

        ' Mod 256 keeps the sum within a byte so the assignment to Data(4) cannot overflow.
        Sum = Sum Mod 256 ''求校验和
        Data(4) = Sum  '校验和
        Data(5) = 13 ''结束位

        Return Data
    End Function

    ''' <summary>
    ''' 读量程16进制
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadUIHex(ByVal Addr As Integer) As Byte()

        Dim I As Integer
        ' Identical to SearchDataHex except for command code 4, so for address 1 the checksum byte
        ' is 5.
        Dim Data As Byte() = New Byte(5) {}
        Dim Sum As Double
        Dim U0 As Double = 1 '默认为1模块的 量限

        Sum = 0

        Data(0) = Asc("L")
        Data(1) = Asc("W")
        Data(2) = Addr

        ' 4 selects the range read, whose reply sets LCUnit and U0.
        Data(3) = &H4

        For I = 2 To 3
            Sum = Sum + Data(I)
        Next

        Sum = Sum Mod 256 ''求校验和
        Data(4) = Sum  '校验和
        Data(5) = 13 ''结束位

        Return Data
    End Function

    ''' <summary>
    ''' 读取数据16进制
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadDataHex(ByVal Addr As Integer) As Byte()

        Dim I As Integer
        Dim Data As Byte() = New Byte(5) {}
        Dim Sum As Double
        Dim U0 As Double = 1 '默认为1模块的 量限

        ' Command code 3 is the data read; address 2 gives checksum 2 + 3 = 5.
        Data(0) = Asc("L")
        Data(1) = Asc("W")
        Data(2) = Addr

        Data(3) = &H3
        Sum = 0

        For I = 2 To 3
            Sum = Sum + Data(I)
        Next

        Sum = Sum Mod 256 ''求校验和
        Data(4) = Sum  '校验和
        Data(5) = 13 ''结束位

        Return Data
    End Function

    ''' <summary>
    ''' 设置参数16进制
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="mv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetParaHex(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()

        Dim I As Integer
        ' Nine bytes: header, address, code 2, new address, Btlindex + 3, encoded update time,
        ' checksum, terminator.
        Dim Data As Byte() = New Byte(8) {}
        Dim Sum As Double
        Dim UpdateTime As Long
        Dim U0 As Double = 1 '默认为1模块的 量限


        ' Val reads the leading number of the text and gives 0 for non-numeric text; "100" / 6.667
        ' rounds to 15 in the Long. A result above 255 throws when it is stored into Data(6).
        UpdateTime = (U0 * Val(mv.UpdateTime)) / 6.667
        Data(0) = Asc("L")
        Data(1) = Asc("W")
        Data(2) = Addr
        Data(3) = &H2
        Data(4) = mv.Addr
        ' Btlindex must be within -3..252 or the byte conversion throws.
        Data(5) = mv.Btlindex + 3
        Data(6) = UpdateTime '更新时间
        Sum = 0

        ' Sums the five payload bytes from address to update time; address 1, new address 2,
        ' Btlindex 1 (sent as 4) and time 15 give 1 + 2 + 2 + 4 + 15 = 24.
        For I = 2 To 6
            Sum = Sum + Data(I)
        Next

        Sum = Sum Mod 256 ''求校验和
        Data(7) = Sum  '校验和
        Data(8) = 13 ''结束位

        Return Data
    End Function

#End Region

#Region "老版本HEX 不使用"

    ''' <summary>
    ''' 搜索设备数据
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SearchData(ByVal Addr As Integer) As Byte()

        Dim S As String

        ' Register-style request: device address, function code 3, start 0x0000 and count 0x0003
        ' as big-endian pairs, then a two-byte CRC.
        Dim Data(5) As Byte
        Data(0) = Addr
        Data(1) = &H3
        Data(2) = &H0
        Data(3) = &H0
        Data(4) = &H0
        Data(5) = &H3

        ' The CRC is computed over the six bytes before the array is grown, so the CRC bytes never
        ' enter their own calculation.
        Dim CalData As Long = LocalData.CRC(Data)

        ' Padding to four hex digits and splitting the text yields the high and low CRC bytes; if
        ' CRC returned more than 16 bits, Right would keep only the low 16.
        S = Right("0000" + Hex(CalData), 4)
        Dim High As Byte = Val("&H" + S.Substring(0, 2))
        Dim Low As Byte = Val("&H" + S.Substring(2, 2))
        ' ReDim Preserve keeps bytes 0–5 and adds two slots, and the low byte is placed before the
        ' high byte.
        ReDim Preserve Data(7)

        Data(6) = Low
        Data(7) = High

        Return Data

    End Function

    ''' <summary>
    ''' 读取数据
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadData(ByVal Addr As Integer) As Byte()

        Dim S As String
        Dim CalData As Long

        Dim Data(5) As Byte

        ' Same frame as SearchData with start 0x0003 and count 0x000C.
        Data(0) = Addr
        Data(1) = &H3
        Data(2) = &H0
        Data(3) = &H3
        Data(4) = &H0
        Data(5) = &HC

        ' CRC over the six bytes before resizing, appended low byte first as in SearchData.
        CalData = LocalData.CRC(Data)

        S = Right("0000" + Hex(CalData), 4)

        Dim High As Byte = Val("&H" + S.Substring(0, 2))
        Dim Low As Byte = Val("&H" + S.Substring(2, 2))
        ReDim Preserve Data(7)

        Data(6) = Low
        Data(7) = High

        Return Data

    End Function

    ''' <summary>
    ''' 设置参数
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetPara(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()

        Dim S, Temp As String
        Dim I As Integer
        ' Eleven-byte body: address, function 0x10, start 0x0000, count 0x0002, byte count 4, four
        ' data bytes; two CRC bytes follow.
        Dim Data((11 - 1)) As Byte
        Dim CalData As Long, UpdateTime As Double
        Dim High, Low As Byte
        Temp = ""
        UpdateTime = 0
        I = 0

        ''地址
        Data(0) = Addr

        ''命令ID
        Data(1) = &H10

        ''传输的偏移地址
        Data(2) = &H0
        Data(3) = &H0
        Data(4) = &H0
        Data(5) = &H2

        ''传输的字节数
        Data(6) = &H4

        ''查询地址
        Data(7) = mv.Addr

        ' The last two characters of LocalData.Bin for VerfyIndex plus "00" go through
        ' LocalData.BCDToHex, and the decimal digit of Btlindex + 3 is appended; the byte DealData
        ' reads the same byte back with its first two and last four characters.
        Temp = Right(LocalData.Bin(mv.VerfyIndex, ""), 2) + "00"
        Temp = LocalData.BCDToHex(Temp)
        Temp = Temp + Trim(Str(mv.Btlindex + 3))

        ' The combined text is parsed as hex, so the appended Btlindex digit becomes the low hex
        ' digit; Btlindex 1 contributes 4.
        Data(8) = Val("&H" + Temp + "&")

        ' CLng of Val drops any non-numeric text to 0 before the time is encoded.
        UpdateTime = CLng(Val(mv.UpdateTime))
        ' Format rounds to a whole number as text and assigning it to an Integer converts it back;
        ' "100" gives 100 / 6.667 = 14.999, then "15", then 15.
        I = Format(UpdateTime / 6.667, "0")

        Data(9) = I  ''更新时间


        Data(10) = &H0 ''预留


        ' The CRC covers all eleven body bytes, reserved byte included, before the array grows to
        ' thirteen.
        CalData = LocalData.CRC(Data)

        S = Right("0000" + Hex(CalData), 4)

        High = Val("&H" + S.Substring(0, 2))
        Low = Val("&H" + S.Substring(2, 2))
        ReDim Preserve Data(12)

        Data(11) = Low
        Data(12) = High

        Return Data

    End Function
#End Region
    Public Function DealData(ByVal Data As Byte(), ByVal U0 As Double) As ModuleValue

        ' Returns Nothing for a bad checksum, an unrecognised function code or a frame rejected by
        ' LocalData.JudgeCheck; other well-formed frames return a ModuleValue, possibly with
        ' DataType left at 0.
        Dim MdValue As New ModuleValue
        Dim MvDict As New Dictionary(Of String, String)

        Dim Value As Double = 1
        Dim Tempdbl, Temp2dbl, Temp3dbl As Double
        Dim TempStr As String = ""
        Dim srlIndex As Integer

        Value = 1

        ' And evaluates both sides, so Data needs at least two bytes or indexing throws.
        If Data(0) = Asc("l") And Data(1) = Asc("c") Then  '读取数据应答 ls0.000SENSOR1,cr or 读取数据应答 l c0.000062.0500.00002.557

            Dim CalData As Double = 0
            ' The checksum spans byte 2 to the third-from-last byte and is compared with the
            ' second-to-last byte; for 'l','c',1,4,0,0,15,cs,13 the sum is 1 + 4 + 0 + 0 + 15 =
            ' 20, so cs must be 20.
            For i = 2 To UBound(Data) - 2

                CalData = CalData + Data(i)
            Next

            CalData = CalData Mod 256

            For j As Integer = 0 To Data.Length - 1
                If Data(j) = Asc("l") And Data(j + 1) = Asc("c") Then
                    srlIndex = j
                    Exit For
                End If
            Next

            If Data(UBound(Data) - 1) = CalData Then
                ' The same bytes mean different things per command, so LocalData.CommandName
                ' chooses the decoding; a name matching no case returns an object with only
                ' defaults.
                Select Case LocalData.CommandName

                    Case "搜索设备"

                        MdValue.DataType = CommandType.SearchData '给设备类型赋值
                        MdValue.ModType = "IXTETOR9015"
                        MdValue.Addr = Data(2)
                        ' Data(3) of 4 yields Btlindex 1, the reverse of the + 3 applied when
                        ' sending.
                        MdValue.Btlindex = Data(3) - 3 ''获取波特率
                        ' Data(6) of 15 gives 6.66667 * 15 = 100.00005, formatted as "100".
                        MdValue.UpdateTime = Format(Value * 6.66667 * Data(6), "0")


                    Case "读量程"

                        MdValue.DataType = CommandType.readUI
                        ' Unit codes other than 0 or 1 leave LCUnit as Nothing.
                        If Data(3) = 0 Then
                            MdValue.LCUnit = "V"
                        ElseIf Data(3) = 1 Then

                            MdValue.LCUnit = "mA"
                        End If

                        ' Big-endian 16-bit value divided by 100: 0x03, 0xE8 give 1000 / 100 = 10.
                        MdValue.U0 = (Value * Data(4) * 256 + Data(5)) / 100

                    Case "读取数据"

                        MdValue.DataType = CommandType.ReadData
                        MdValue.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                        ' Each channel is a big-endian pair divided by 10000 and scaled by U0;
                        ' 0x27, 0x10 is 10000, giving 1.0 * U0, so U0 = 10 formats as "10.000".
                        ' Pairs run from bytes 3–4 to bytes 25–26, so the frame must reach index
                        ' 26 or indexing throws.
                        Tempdbl = (Value * Data(3) * 256 + Data(4)) / 10000 * U0
                        ' LCUnit of this fresh object is not assigned on this path, and VB
                        ' concatenates Nothing as empty text, so the middle field comes out empty.
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道0", TempStr)

                        Tempdbl = (Value * Data(5) * 256 + Data(6)) / 10000 * U0
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道1", TempStr)

                        Tempdbl = (Value * Data(7) * 256 + Data(8)) / 10000 * U0
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道2", TempStr)

                        Tempdbl = (Value * Data(9) * 256 + Data(10)) / 10000 * U0
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道3", TempStr)

                        Tempdbl = (Value * Data(11) * 256 + Data(12)) / 10000 * U0
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道4", TempStr)

                        Tempdbl = (Value * Data(13) * 256 + Data(14)) / 10000 * U0
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道5", TempStr)

                        Tempdbl = (Value * Data(15) * 256 + Data(16)) / 10000 * U0
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道6", TempStr)

                        Tempdbl = (Value * Data(17) * 256 + Data(18)) / 10000 * U0
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道7", TempStr)

                        Tempdbl = (Value * Data(19) * 256 + Data(20)) / 10000 * U0
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道8", TempStr)

                        Tempdbl = (Value * Data(21) * 256 + Data(22)) / 10000 * U0
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道9", TempStr)

                        Tempdbl = (Value * Data(23) * 256 + Data(24)) / 10000 * U0
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道10", TempStr)

                        Tempdbl = (Value * Data(25) * 256 + Data(26)) / 10000 * U0
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道11", TempStr)

                        MdValue.ValueHsh = MvDict

                    Case "读配置参数"

                        MdValue.DataType = CommandType.Readpara
                        MdValue.Addr = Data(2)
                        MdValue.Btlindex = Data(3) - 3 ''获取波特率
                        MdValue.UpdateTime = Format(Value * 6.66667 * Data(6), "0")

                    Case "写配置参数"

                        MdValue.DataType = CommandType.Setpara


                End Select
             Else
                Return Nothing
            End If
        ElseIf LocalData.JudgeCheck(Data) Then

            ' In this branch byte 1 is a function code: 3 for reads, where the frame length
            ' selects the layout, and 0x10 for write acknowledgements.
            If Data(1) = &H3 Then  '命令ID 读取
                Select Case Data.Length
                    ' Eleven-byte reads carry the whole configuration, so search, range and
                    ' parameter reads share one decoding and differ only in DataType.
                    Case 11

                        If LocalData.CommandName = "搜索设备" Then  ''搜索设备
                            MdValue.DataType = CommandType.SearchData
                        ElseIf LocalData.CommandName.Trim = "读量程" Then  ''搜索量程

                            MdValue.DataType = CommandType.readUI
                        Else

                            MdValue.DataType = CommandType.Readpara ''读取参数
                        End If

                        MdValue.ModType = "IXTETOR9015"
                        ' Here the module address is in byte 3 rather than byte 2 as in the "lc"
                        ' form.
                        MdValue.Addr = Data(3)
                        ' The eight-character text from LocalData.Bin is read as two fields: its
                        ' first two characters give VerfyIndex 0–3 and its last four give
                        ' Btlindex; patterns outside "0011".."0111" leave Btlindex at 0.
                        TempStr = Right(LocalData.Bin(Data(4), ""), 8)

                        Dim Flag As String = Left(TempStr, 2)

                        If Flag = "00" Then
                            MdValue.VerfyIndex = 0
                        ElseIf Flag = "01" Then
                            MdValue.VerfyIndex = 1
                        ElseIf Flag = "10" Then
                            MdValue.VerfyIndex = 2
                        ElseIf Flag = "11" Then
                            MdValue.VerfyIndex = 3
                        End If

                        Flag = Right(TempStr, 4)
                        If Flag = "0011" Then
                            MdValue.Btlindex = 0
                        ElseIf Flag = "0100" Then
                            MdValue.Btlindex = 1

                        ElseIf Flag = "0101" Then
                            MdValue.Btlindex = 2
                        ElseIf Flag = "0110" Then
                            MdValue.Btlindex = 3
                        ElseIf Flag = "0111" Then
                            MdValue.Btlindex = 4
                        End If
                        ''获取波特率
                        MdValue.UpdateTime = Format(Value * 6.667 * Data(5), "0")


                        If Data(6) = &H0 Then
                            MdValue.LCUnit = "V"
                        ElseIf Data(6) = &H1 Then

                            MdValue.LCUnit = "mA"
                        End If

                        ' Same range formula as the "lc" frame, read from bytes 7 and 8.
                        MdValue.U0 = (Value * Data(7) * 256 + Data(8)) / 100

                    ' A 29-byte read holds twelve big-endian channel pairs in bytes 3–26, decoded
                    ' exactly as in the "lc" read-data case; other lengths fall through with
                    ' DataType 0.
                    Case 29


                        MdValue.DataType = CommandType.ReadData
                        MdValue.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                        Tempdbl = (Value * Data(3) * 256 + Data(4)) / 10000 * U0
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道0", TempStr)

                        Tempdbl = (Value * Data(5) * 256 + Data(6)) / 10000 * U0
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道1", TempStr)

                        Tempdbl = (Value * Data(7) * 256 + Data(8)) / 10000 * U0
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道2", TempStr)

                        Tempdbl = (Value * Data(9) * 256 + Data(10)) / 10000 * U0
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道3", TempStr)

                        Tempdbl = (Value * Data(11) * 256 + Data(12)) / 10000 * U0
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道4", TempStr)

                        Tempdbl = (Value * Data(13) * 256 + Data(14)) / 10000 * U0
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道5", TempStr)

                        Tempdbl = (Value * Data(15) * 256 + Data(16)) / 10000 * U0
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道6", TempStr)

                        Tempdbl = (Value * Data(17) * 256 + Data(18)) / 10000 * U0
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道7", TempStr)

                        Tempdbl = (Value * Data(19) * 256 + Data(20)) / 10000 * U0
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道8", TempStr)

                        Tempdbl = (Value * Data(21) * 256 + Data(22)) / 10000 * U0
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道9", TempStr)

                        Tempdbl = (Value * Data(23) * 256 + Data(24)) / 10000 * U0
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道10", TempStr)

                        Tempdbl = (Value * Data(25) * 256 + Data(26)) / 10000 * U0
                        TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                        MvDict.Add("通道11", TempStr)

                        MdValue.ValueHsh = MvDict


                End Select

            ElseIf Data(1) = &H10 Then  ''命令ID 设置
                ' The start register is rebuilt as four uppercase hex digits so it can be matched
                ' as text; only "0000" is recognised, and other starts return a bare object.
                Dim TempStr3 As String = Right("0" + Hex(Data(2)), 2) + Right("0" + Hex(Data(3)), 2)

                Select Case TempStr3
                    Case "0000"
                        MdValue.DataType = CommandType.Setpara

                End Select

            Else
                Return Nothing
            End If
        Else
            Return Nothing
        End If

        Return MdValue


    End Function

    ''' <summary>
    ''' 处理数据
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <param name="U0">用于计算读量程后的值</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DealData(ByVal Data As String, ByVal U0 As Double) As ModuleValue

        ' Unlike the byte overload, this never returns Nothing: text starting with neither "!" nor
        ' ">" yields a ModuleValue with only defaults.
        Dim MdValue As New ModuleValue
        Dim MvDict As New Dictionary(Of String, String)
        Dim Value, Tempdbl As Double
        Dim TempStr As String = ""

        Dim Valuelist As New ArrayList
        Value = 1

        ' Mid positions are 1-based, so character 1 is the "!" and characters 2–3 are the hex
        ' address.
        If Microsoft.VisualBasic.Left(Data, 1) = "!" Then
            ''搜索设备指令
            If Mid(Data, 4, 4) = "9015" Then
                MdValue.DataType = CommandType.SearchData

                MdValue.Addr = Val("&H" + Mid(Data, 2, 2) + "&")
                MdValue.ModType = "IXTETOR" + Mid(Data, 4, 4)

            ElseIf LocalData.CommandName = "读配置参数" Then
                MdValue.DataType = CommandType.Readpara
                ' The baud field is parsed as decimal, not hex; for "!0200040F" characters 6–7 are
                ' "04", giving Btlindex 1, and characters 8–9 "0F" give 6.667 * 15 = 100.005,
                ' formatted as "100".
                MdValue.Btlindex = Val(Mid(Data, 6, 2)) - 3 ''获取波特率
                MdValue.Addr = Val("&H" + Mid(Data, 2, 2) + "&")
                MdValue.UpdateTime = Format(Value * 6.667 * Val("&H" + Mid(Data, 8, 2) + "&"), "0")

            ElseIf Data.Length = 10 Then
                MdValue.DataType = CommandType.readUI
                TempStr = Mid(Data, 4, 2)
                If TempStr = "00" Then
                    MdValue.LCUnit = "V"
                ElseIf TempStr = "01" Then
                    MdValue.LCUnit = "mA"
                End If

                ' Characters 6–7 and 8–9 are high and low hex bytes; "03" and "E8" give (3 * 256 +
                ' 232) / 100 = 10. Val stops at the trailing "&" characters, so they do not change
                ' the number.
                MdValue.U0 = (Value * Val("&H" + Mid(Data, 6, 2) + "&H") * 256 + Value * Val("&H" + Mid(Data, 8, 2) + "&")) / 100

            Else
                MdValue.DataType = CommandType.Setpara
            End If

        End If

        ''读取数据指令
        If Microsoft.VisualBasic.Left(Data, 1) = ">" Then

            ' A 58-character reply carries eight 7-character fields starting at characters 2, 9,
            ' 16, ... 51, mapped to channels 0–7.
            If Data.Length = 58 Then
                MdValue.DataType = CommandType.ReadData
                MdValue.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                ' Val reads the field's leading number and gives 0 if it has none; "+01.234"
                ' becomes 1.234, and with U0 = 10 the entry starts "12.340".
                Tempdbl = Value * Val(Mid(Data, 2, 7)) * U0
                TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                MvDict.Add("通道0", TempStr)

                Tempdbl = Value * Val(Mid(Data, 9, 7)) * U0
                TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                MvDict.Add("通道1", TempStr)

                Tempdbl = Value * Val(Mid(Data, 16, 7)) * U0
                TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                MvDict.Add("通道2", TempStr)

                Tempdbl = Value * Val(Mid(Data, 23, 7)) * U0
                TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                MvDict.Add("通道3", TempStr)

                Tempdbl = Value * Val(Mid(Data, 30, 7)) * U0
                TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                MvDict.Add("通道4", TempStr)

                Tempdbl = Value * Val(Mid(Data, 37, 7)) * U0
                TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                MvDict.Add("通道5", TempStr)

                Tempdbl = Value * Val(Mid(Data, 44, 7)) * U0
                TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                MvDict.Add("通道6", TempStr)

                Tempdbl = Value * Val(Mid(Data, 51, 7)) * U0
                TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                MvDict.Add("通道7", TempStr)

                MdValue.ValueHsh = MvDict

            ElseIf Data.Length = 30 Then
                MdValue.DataType = CommandType.ReadData
                MdValue.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                Tempdbl = Value * Val(Mid(Data, 2, 7)) * U0
                TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                MvDict.Add("通道8", TempStr)

                Tempdbl = Value * Val(Mid(Data, 9, 7)) * U0
                TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                MvDict.Add("通道9", TempStr)

                Tempdbl = Value * Val(Mid(Data, 16, 7)) * U0
                TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                MvDict.Add("通道10", TempStr)

                Tempdbl = Value * Val(Mid(Data, 23, 7)) * U0
                TempStr = Format(Tempdbl, "#0.000") + "," + MdValue.LCUnit + "," + MdValue.GatherTime
                MvDict.Add("通道11", TempStr)

                MdValue.ValueHsh = MvDict
            End If


        End If


        ' Both "!" and ">" branches fill the same object, so for a given input only the branch
        ' whose leading character matches has any effect.
        Return MdValue


    End Function

End Class
