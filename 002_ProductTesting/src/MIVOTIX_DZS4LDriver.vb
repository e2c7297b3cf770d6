''' <summary>
''' Builds request frames for a multi-channel metering module and turns its replies into ModuleValue
''' objects. Each builder lays out a slave address, a function code, a two-byte start register and a
''' two-byte register count, then adds any payload. The function code is 3 to read registers,
''' &amp;H10 to write them and &amp;H53 for the model query. Every builder passes the finished array
''' to addCrc, which appends the two check bytes. DealData first tests a reply with
''' LocalData.JudgeCheck, then chooses a decoder by function code and, for reads, by total reply
''' length. Where two reads return replies of the same length, it relies on LocalData.CommandName
''' holding the matching name and clears that name once it is used.
''' </summary>
Public Class MIVOTIX_DZS4LDriver

    ''' <summary>
    ''' Holds both the values that a Set builder writes and the fields DealData fills from a reply.
    ''' DealData creates a fresh instance for each reply, so any field the matched branch does not
    ''' set keeps its default: 0, Nothing, or the empty ModType and dictionary.
    ''' </summary>
    Public Class ModuleValue
        Public ModSetting As String                                 '模块通讯设置 开机搜索单机时的参数
        Public Addr As Integer                                      '地址
        Public I_Range_1 As Double                                  '第1路电流量程
        Public I_Range_2 As Double                                  '第2路电流量程
        Public I_Range_3 As Double                                  '第3路电流量程
        Public I_Range_4 As Double                                  '第4路电流量程
        Public I_Revise_1 As Double                                 '第1路电流修正值
        Public I_Revise_2 As Double                                 '第2路电流修正值
        Public I_Revise_3 As Double                                 '第3路电流修正值
        Public I_Revise_4 As Double                                 '第4路电流修正值
        Public Btl As String                                        '波特率
        Public Version As String                                    '版本号
        Public ModType As String = ""                               '模块型号
        ''' <summary>
        ''' DealData sets this to show which decoding branch filled the object. It stays 0, which no
        ''' CommandType member uses, when a reply matches no branch; the &amp;H10 echo of ClearDN is
        ''' one such reply.
        ''' </summary>
        Public DataType As CommandType                              '此值标识解码的对象
        Public GatherTime As String                                 '采集时间
        ''' <summary>
        ''' Filled only by the 85-byte and 61-byte reads. Each key is a channel name and each value
        ''' reads "number,unit,gather time", for example "23.100,V," followed by GatherTime.
        ''' </summary>
        Public ValueHsh As Dictionary(Of String, String) = New Dictionary(Of String, String)
        ''' <summary>
        ''' SetBtl and DealData both use index 0 to 4 for the device codes 4, 8, 16, 32 and 64, in
        ''' that order.
        ''' </summary>
        Public BtlIndex As Integer                                  '串口波特率
        ''' <summary>
        ''' SetBtl sends this as a hex digit and DealData takes it straight from the reply byte, so
        ''' values 0 to 9 round-trip unchanged.
        ''' </summary>
        Public ParityIndex As Integer                               '串口校验位
        ''' <summary>
        ''' Holds up to six hex digits, which SetZXPwd sends as three bytes. DealData rebuilds it as
        ''' exactly six uppercase hex digits.
        ''' </summary>
        Public Pwd As String                                        '遮线器密码
        ''' <summary>
        ''' SetTime converts each of the six time fields with CInt into a single byte, so each must
        ''' be a whole number from 0 to 255. DealData fills them without zero padding.
        ''' </summary>
        Public Years As String                                      '年
        Public Months As String                                     '月
        Public Days As String                                       '日
        Public Hours As String                                      '时
        Public Minutes As String                                    '分
        Public Seconds As String                                    '秒
        ''' <summary>
        ''' Written and read as the low byte of the first register in the password block, ahead of
        ''' the three password bytes.
        ''' </summary>
        Public MCShambles As Integer                                '路数
        Public Ldpbz As Double                                      '零电平屏蔽值
    End Class

    '命令解码标识
    Public Enum CommandType
        ''' <summary>
        ''' 搜索单机
        ''' </summary>
        SearchSingle = 1

        ''' <summary>
        ''' 搜索模块型号
        ''' </summary>
        SearchModType = 2

        ''' <summary>
        ''' 读参数采集数据
        ''' </summary>
        ReadParaData = 3

        ''' <summary>
        ''' 读电能录采集数据
        ''' </summary>
        ReadElecData = 4

        ''' <summary>
        ''' 读模块地址
        ''' </summary>
        ReadAddr = 5

        ''' <summary>
        ''' 设置模块地址
        ''' </summary>
        SetAddr = 6

        ''' <summary>
        ''' 读波特率
        ''' </summary>
        ReadBtl = 7

        ''' <summary>
        ''' 设置波特率
        ''' </summary>
        SetBtl = 8

        ''' <summary>
        ''' 读时间
        ''' </summary>
        ReadTime = 9

        ''' <summary>
        ''' 设置时间
        ''' </summary>
        SetTime = 10

        ''' <summary>
        ''' 读遮线器密码
        ''' </summary>
        ReadZXPwd = 11

        ''' <summary>
        ''' 设置遮线器密码
        ''' </summary>
        SetZXPwd = 12

        ''' <summary>
        ''' 读电流量程
        ''' </summary>
        ReadUI = 13


        ''' <summary>
        ''' 设置电流量程
        ''' </summary>
        SetUI = 14

        ''' <summary>
        ''' 读电流修正值
        ''' </summary>
        ReadIXz = 15

        ''' <summary>
        ''' 设置电流修正值
        ''' </summary>
        SetIXz = 16

        ''' <summary>
        ''' 读零电平屏蔽值
        ''' </summary>
        ReadLdpbz = 17

        ''' <summary>
        ''' 设置零电平屏蔽值
        ''' </summary>
        SetLdpbz = 18
    End Enum

    ''' <summary>
    ''' 添加校验码
    ''' </summary>
    Public Function addCrc(ByVal cmd() As Byte) As Byte()
        ' LocalData.CRC computes the check value over the frame as built so far. It must run
        ' before the array grows, so that the two new slots are not part of the sum.
        Dim Crc As Long
        Dim crcstr As String
        Crc = LocalData.CRC(cmd)
        ' Keeps exactly four hex digits. A short value is zero-padded, so &H5 becomes "0005", and
        ' any digits above the low 16 bits are dropped.
        crcstr = Microsoft.VisualBasic.Right$("0000" & Hex(Crc), 4)
        Dim CrcColValue As Byte
        Dim CrcHighValue As Byte
        ' Despite the names, CrcColValue holds the high byte of the 16-bit value and CrcHighValue
        ' holds the low byte; for &H1A2B they are &H1A and &H2B.
        CrcColValue = Val("&H" & crcstr.Substring(0, 2))
        CrcHighValue = Val("&H" & crcstr.Substring(2, 2))
        ' Adds two slots, so a 6-byte frame with bounds 0–5 now has bounds 0–7. ReDim Preserve
        ' gives the parameter a new array, so the caller's original array keeps its length.
        ReDim Preserve cmd(0 To cmd.Length + 1)
        ' The low byte is written first and the high byte last, so &H1A2B is sent as 2B 1A.
        cmd(cmd.Length - 2) = CrcHighValue
        cmd(cmd.Length - 1) = CrcColValue
        Return cmd
    End Function

    ''' <summary>
    ''' 搜索单机
    ''' </summary>
    Public Function SearchSingle(ByVal Addr As Integer) As Byte()
        ' Reads 6 registers from &H0300. The reply carries 12 data bytes and is 17 bytes long, the
        ' same as ReadTime's reply, so DealData tells them apart by LocalData.CommandName
        ' ("单台搜索").
        Dim cmd(0 To 5) As Byte
        ' Addr is narrowed to a Byte here and in every builder below, so only addresses from 0 to
        ' 255 fit.
        cmd(0) = Addr           '地址
        cmd(1) = &H3            '功能码
        cmd(2) = &H3
        cmd(3) = 0
        cmd(4) = 0
        cmd(5) = 6              '数据长度（低位）
        Return addCrc(cmd)
    End Function

    ''' <summary>
    ''' 搜索模块型号
    ''' </summary>
    ''' <param name="Addr">地址</param>
    Public Function SearchModType(ByVal Addr As Integer) As Byte()
        ' Function &H53 is neither the read nor the write code. DealData decodes its reply into a
        ' version number and a 14-character model name.
        Dim cmd(0 To 5) As Byte
        cmd(0) = Addr           '地址
        cmd(1) = &H53            '功能码
        cmd(2) = &H0
        cmd(3) = 0
        cmd(4) = 0
        cmd(5) = 8              '数据长度（低位）
        Return addCrc(cmd)
    End Function

    ''' <summary>
    ''' 读电压电流参数
    ''' </summary>
    ''' <param name="Addr">地址</param>
    Public Function ReadParaData(ByVal Addr As Integer) As Byte()
        Dim cmd(0 To 5) As Byte
        cmd(0) = Addr           '地址
        cmd(1) = &H3            '功能码
        cmd(2) = &H0
        cmd(3) = 0
        cmd(4) = 0
        ' 40 registers make 80 data bytes. Adding the address, function code, byte count and two
        ' check bytes gives an 85-byte reply, which is the length DealData keys on.
        cmd(5) = 40           '数据长度（低位）
        Return addCrc(cmd)
    End Function

    ''' <summary>
    ''' 读电能量数据
    ''' </summary>
    Public Function ReadElecData(ByVal Addr As Integer) As Byte()
        Dim cmd(0 To 5) As Byte
        cmd(0) = Addr           '地址
        cmd(1) = &H3            '功能码
        cmd(2) = &H0
        ' Starts at register &H28 (40), right after the 40 parameter registers. 28 registers give
        ' a 56-byte payload and a 61-byte reply.
        cmd(3) = &H28
        cmd(4) = 0
        cmd(5) = 28           '数据长度（低位）
        Return addCrc(cmd)
    End Function

    ''' <summary>
    ''' 读地址
    ''' </summary>
    Public Function ReadAddr(ByVal Addr As Integer) As Byte()
        Dim cmd(0 To 5) As Byte
        cmd(0) = Addr           '地址
        cmd(1) = &H3            '功能码
        cmd(2) = &H3
        cmd(3) = 0
        cmd(4) = 0
        ' Uses the same start register as SearchSingle but reads only one register, giving a
        ' 7-byte reply. ReadLdpbz's reply has the same length, and DealData splits the two by
        ' LocalData.CommandName ("读地址").
        cmd(5) = 1              '数据长度（低位）
        Return addCrc(cmd)
    End Function

    ''' <summary>
    ''' Frames a write of one register at &amp;H0300. cmd(0) is the address the module answers to
    ''' now, and Mv.Addr, placed in the low data byte, is the new address it is given.
    ''' </summary>
    Public Function SetAddr(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim cmd(0 To 8) As Byte
        cmd(0) = Addr           '地址
        cmd(1) = &H10            '功能码
        cmd(2) = &H3
        cmd(3) = 0
        cmd(4) = 0
        cmd(5) = 1              '数据长度（低位）
        cmd(6) = &H2            '字节数
        cmd(7) = 0
        cmd(8) = Mv.Addr
        Return addCrc(cmd)
    End Function
    ''' <summary>
    ''' 读波特率
    ''' </summary>
    Public Function ReadBtl(ByVal Addr As Integer) As Byte()
        Dim cmd(0 To 5) As Byte
        cmd(0) = Addr           '地址
        cmd(1) = &H3            '功能码
        cmd(2) = &H3
        ' Reads two registers from &H0304. The 9-byte reply carries the baud code in its fifth
        ' byte and the parity in its seventh, which is where DealData reads them.
        cmd(3) = &H4
        cmd(4) = 0
        cmd(5) = 2              '数据长度（低位）
        Return addCrc(cmd)
    End Function


    ''' <summary>
    ''' 设置串口
    ''' </summary>
    Public Function SetBtl(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim cmd(0 To 10) As Byte
        cmd(0) = Addr           '地址
        cmd(1) = &H10            '功能码
        cmd(2) = &H3
        cmd(3) = &H4
        cmd(4) = 0
        cmd(5) = 2              '数据长度（低位）
        cmd(6) = 4              '字节数
        cmd(7) = 0
        ' Maps BtlIndex 0–4 to the codes 4, 8, 16, 32 and 64. Any other index matches no Case and
        ' leaves cmd(8) at 0.
        Select Case Mv.BtlIndex
            Case 0
                cmd(8) = 4
            Case 1
                cmd(8) = 8
            Case 2
                cmd(8) = 16
            Case 3
                cmd(8) = 32
            Case 4
                cmd(8) = 64
        End Select
        cmd(9) = 0
        ' The index is joined to "&H" and the string is converted to a byte, so it is read as hex;
        ' digits 0 to 9 keep their value, and 2, for example, becomes &H2.
        cmd(10) = "&H" & Mv.ParityIndex
        Return addCrc(cmd)
    End Function
    ''' <summary>
    ''' 读时钟
    ''' </summary>
    Public Function ReadTime(ByVal Addr As Integer) As Byte()
        Dim cmd(0 To 5) As Byte
        cmd(0) = Addr           '地址
        cmd(1) = &H3            '功能码
        cmd(2) = &H5
        cmd(3) = 0
        cmd(4) = 0
        ' Reads six registers from &H0500 for year, month, day, hour, minute and second. Each
        ' value sits in the low byte of its own register.
        cmd(5) = 6              '数据长度（低位）
        Return addCrc(cmd)
    End Function


    ''' <summary>
    ''' 设置时间
    ''' </summary>
    Public Function SetTime(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim cmd(0 To 18) As Byte
        cmd(0) = Addr           '地址
        cmd(1) = &H10            '功能码
        cmd(2) = &H5
        cmd(3) = 0
        cmd(4) = 0
        cmd(5) = 6              '数据长度（低位）
        cmd(6) = 12              '字节数
        cmd(7) = 0
        ' CInt turns each string into a number that must fit in one byte, so Years must hold a
        ' value no greater than 255, not a four-digit year. A non-numeric string fails the
        ' conversion.
        cmd(8) = CInt(Mv.Years)
        cmd(9) = 0
        cmd(10) = CInt(Mv.Months)
        cmd(11) = 0
        cmd(12) = CInt(Mv.Days)
        cmd(13) = 0
        cmd(14) = CInt(Mv.Hours)
        cmd(15) = 0
        cmd(16) = CInt(Mv.Minutes)
        cmd(17) = 0
        cmd(18) = CInt(Mv.Seconds)
        Return addCrc(cmd)
    End Function

    ''' <summary>
    ''' 读遮线器密码
    ''' </summary>
    Public Function ReadZXPwd(ByVal Addr As Integer) As Byte()
        Dim cmd(0 To 5) As Byte
        cmd(0) = Addr           '地址
        cmd(1) = &H3            '功能码
        cmd(2) = &H0
        cmd(3) = &H6A
        cmd(4) = 0
        ' Reads three registers from &H006A. They hold a zero byte, MCShambles, another zero byte
        ' and then the three password bytes.
        cmd(5) = 3              '数据长度（低位）
        Return addCrc(cmd)
    End Function


    ''' <summary>
    ''' 设置遮线器密码
    ''' </summary>
    Public Function SetZXPwd(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim cmd(0 To 12) As Byte
        cmd(0) = Addr           '地址
        cmd(1) = &H10            '功能码
        cmd(2) = &H0
        cmd(3) = &H6A
        cmd(4) = 0
        cmd(5) = 3              '数据长度（低位）
        cmd(6) = 6              '字节数
        cmd(7) = 0
        cmd(8) = Mv.MCShambles
        cmd(9) = 0
        Dim valueStr As String
        ' Pads or trims Pwd to six characters, then reads each pair as a hex byte. For example,
        ' "12345" becomes "012345" and is sent as 01 23 45.
        valueStr = Microsoft.VisualBasic.Right("000000" & Mv.Pwd, 6)
        cmd(10) = "&H" & Left(valueStr, 2)
        cmd(11) = "&H" & Mid(valueStr, 3, 2)
        cmd(12) = "&H" & Right(valueStr, 2)
        Return addCrc(cmd)
    End Function

    ''' <summary>
    ''' 读电流量程
    ''' </summary>
    Public Function ReadUI(ByVal Addr As Integer) As Byte()
        Dim cmd(0 To 5) As Byte
        cmd(0) = Addr           '地址
        cmd(1) = &H3            '功能码
        cmd(2) = &H0
        cmd(3) = &H58
        cmd(4) = 0
        ' Reads four registers from &H0058, one current range per channel. The 13-byte reply is
        ' the same length as ReadIXz's, and the two are told apart by LocalData.CommandName
        ' ("读电流量程").
        cmd(5) = 4              '数据长度（低位）
        Return addCrc(cmd)
    End Function

    ''' <summary>
    ''' 设置电流量程
    ''' </summary>
    Public Function SetUI(ByVal addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim cmd(0 To 14) As Byte
        cmd(0) = addr           '地址
        cmd(1) = &H10            '功能码
        cmd(2) = &H0
        cmd(3) = &H58
        cmd(4) = 0
        cmd(5) = 4              '数据长度（低位）
        ' Unlike the other writes, no zero byte follows the byte count. Bytes 7 to 14 are four
        ' 16-bit values, each high byte first.
        cmd(6) = 8              '字节数
        Dim valueStr As String
        ' Hex rounds the Double to a whole number, and keeping four digits keeps the low 16 bits.
        ' A range of 300 becomes "012C" and is sent as 01 2C.
        valueStr = Microsoft.VisualBasic.Right$("0000" & Hex(Mv.I_Range_1), 4)
        cmd(7) = "&H" & Left(valueStr, 2)
        cmd(8) = "&H" & Right(valueStr, 2)

        valueStr = Microsoft.VisualBasic.Right$("0000" & Hex(Mv.I_Range_2), 4)
        cmd(9) = "&H" & Left(valueStr, 2)
        cmd(10) = "&H" & Right(valueStr, 2)

        valueStr = Microsoft.VisualBasic.Right$("0000" & Hex(Mv.I_Range_3), 4)
        cmd(11) = "&H" & Left(valueStr, 2)
        cmd(12) = "&H" & Right(valueStr, 2)

        valueStr = Microsoft.VisualBasic.Right$("0000" & Hex(Mv.I_Range_4), 4)
        cmd(13) = "&H" & Left(valueStr, 2)
        cmd(14) = "&H" & Right(valueStr, 2)

        Return addCrc(cmd)
    End Function

    ''' <summary>
    ''' 读电流修正值
    ''' </summary>
    Public Function ReadIXz(ByVal Addr As Integer) As Byte()
        Dim cmd(0 To 5) As Byte
        cmd(0) = Addr           '地址
        cmd(1) = &H3            '功能码
        cmd(2) = &H0
        cmd(3) = &H64
        cmd(4) = 0
        ' Reads four registers from &H0064, holding one correction value per channel.
        cmd(5) = 4              '数据长度（低位）
        Return addCrc(cmd)
    End Function

    ''' <summary>
    ''' Uses the same layout as SetUI but at register &amp;H0064. Each value first goes through
    ''' HandleIReviseValue, so negative corrections are sent as 16-bit two's complement.
    ''' </summary>
    Public Function SetIXz(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim cmd(0 To 14) As Byte
        cmd(0) = Addr           '地址
        cmd(1) = &H10            '功能码
        cmd(2) = &H0
        cmd(3) = &H64
        cmd(4) = 0
        cmd(5) = 4              '数据长度（低位）
        cmd(6) = 8              '字节数
        Dim valueStr As String
        valueStr = HandleIReviseValue(Mv.I_Revise_1)
        cmd(7) = "&H" & Left(valueStr, 2)
        cmd(8) = "&H" & Right(valueStr, 2)

        valueStr = HandleIReviseValue(Mv.I_Revise_2)
        cmd(9) = "&H" & Left(valueStr, 2)
        cmd(10) = "&H" & Right(valueStr, 2)

        valueStr = HandleIReviseValue(Mv.I_Revise_3)
        cmd(11) = "&H" & Left(valueStr, 2)
        cmd(12) = "&H" & Right(valueStr, 2)

        valueStr = HandleIReviseValue(Mv.I_Revise_4)
        cmd(13) = "&H" & Left(valueStr, 2)
        cmd(14) = "&H" & Right(valueStr, 2)
        Return addCrc(cmd)
    End Function

    ''' <summary>
    ''' Returns four hex digits for one correction value. The caller splits them into a high byte
    ''' and a low byte.
    ''' </summary>
    Private Function HandleIReviseValue(ByVal I_Revise As Double) As String
        Dim output As String = ""
        If I_Revise >= 0 Then
            ' Non-negative values are encoded the same way as the ranges in SetUI: rounded and cut
            ' to 16 bits.
            output = Microsoft.VisualBasic.Right$("0000" & Hex(I_Revise), 4)
        Else
            Dim BinStr As String = ""
            Dim BinSour As String = ""
            Dim value As Double = -1 * I_Revise
            ' Builds the two's complement by hand, since inverting the bits of |x| − 1 gives −x in
            ' 16 bits. For −5, value becomes 4, which is written as "0004".
            value = value - 1
            BinStr = ""
            BinStr = Microsoft.VisualBasic.Right$("0000" & Hex(value), 4)
            For i = 1 To 4
                ' Each hex digit passes through LocalData.ZHuanHuan. The loop below then reads 16
                ' characters of the result as a bit string, four for each digit.
                output = output & LocalData.ZHuanHuan(Mid(BinStr, i, 1))
            Next
            BinSour = ""
            For i = 1 To 16
                ' Flips every bit, so for −5 the bits of 0004 become those of FFFB.
                If Mid(output, i, 1) = 1 Then
                    BinSour = BinSour & "0"
                Else
                    BinSour = BinSour & "1"
                End If
            Next

            output = ""
            For i = 1 To 16 Step 4
                ' Turns each group of four bits back into one hex digit, so the result again has
                ' four digits.
                output = output & LocalData.BCDToHex(Mid(BinSour, i, 4))
            Next
        End If
        Return output
    End Function

    ''' <summary>
    ''' 读零电平屏蔽值
    ''' </summary>
    Public Function ReadLdpbz(ByVal Addr As Integer) As Byte()
        Dim cmd(0 To 5) As Byte
        cmd(0) = Addr           '地址
        cmd(1) = &H3            '功能码
        cmd(2) = &HFF
        cmd(3) = &HFF
        cmd(4) = 0
        ' Reads one register at &HFFFF. Its 7-byte reply matches ReadAddr's in length, and
        ' DealData separates them by LocalData.CommandName ("读零点屏蔽值").
        cmd(5) = 1              '数据长度（低位）
        Return addCrc(cmd)
    End Function

    ''' <summary>
    ''' Writes the zero-level mask value as one 16-bit register at &amp;HFFFF. Hex rounds it and the
    ''' low 16 bits are kept, as with the ranges.
    ''' </summary>
    Public Function SetLdpbz(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim cmd(0 To 8) As Byte
        cmd(0) = Addr           '地址
        cmd(1) = &H10            '功能码
        cmd(2) = &HFF
        cmd(3) = &HFF
        cmd(4) = 0
        cmd(5) = 1              '数据长度（低位）
        cmd(6) = 2              '字节数
        Dim valueStr As String
        valueStr = Microsoft.VisualBasic.Right$("0000" & Hex(Mv.Ldpbz), 4)
        cmd(7) = "&H" & Left(valueStr, 2)
        cmd(8) = "&H" & Right(valueStr, 2)
        Return addCrc(cmd)
    End Function

    ''' <summary>
    ''' 清除断能
    ''' </summary>
    Public Function ClearDN(ByVal Addr As Integer) As Byte()
        Dim cmd(0 To 8) As Byte
        cmd(0) = Addr           '地址
        cmd(1) = &H10           '功能码
        cmd(2) = &H5
        ' 81 is decimal here, so the register written is &H0551 with the value 0. DealData has no
        ' Case for "0551", so this command's echo comes back with DataType 0.
        cmd(3) = 81
        cmd(4) = 0
        cmd(5) = 1              '数据长度
        cmd(6) = 2              '字节数
        cmd(7) = 0
        cmd(8) = 0
        Return addCrc(cmd)
    End Function

    ''' <summary>
    ''' 处理数据
    ''' </summary>
    Public Function DealData(ByVal Data() As Byte) As ModuleValue
        ' bl is a Double equal to 1 and starts each expression, so the byte products are computed
        ' in floating point. Without it, 255 × 16777216 would not fit in an Integer.
        Dim bl As Double = 1
        Dim output As ModuleValue = New ModuleValue
        Dim tmp As String = ""
        ' A frame that fails LocalData.JudgeCheck yields Nothing, so callers have to test the
        ' result before using it.
        If LocalData.JudgeCheck(Data) = True Then
            Select Case Data(1)
                Case &H53           '搜索模块型号
                    output.DataType = CommandType.SearchModType
                    ' The version is the first two payload bytes read as one number and divided by
                    ' 1000. For example, 04 B0 is 1200 and gives "V1.2".
                    tmp = "V" & Microsoft.VisualBasic.Format(((bl * Data(3) * 256 + Data(4)) / 1000), "#0.0")
                    output.Version = tmp
                    tmp = ""
                    ' The model name is read from bytes 5 to 18 as 14 characters, one per byte.
                    For i = 5 To 18
                        tmp = tmp & Chr(Data(i))
                    Next
                    output.ModType = tmp
                Case &H3            '读数据
                    ' Read replies carry no register address, so the decoder is chosen by total
                    ' length. That length is three header bytes, plus two data bytes per register,
                    ' plus two check bytes.
                    Select Case (Data.Length)
                        ' Holds 20 values: six voltages, a total and six currents, and a total and
                        ' six powers. Together they fill bytes 3 to 82, just before the two check
                        ' bytes.
                        Case 85        '读参数测试数据
                            Dim hsh As New Dictionary(Of String, String)
                            output.DataType = CommandType.ReadParaData
                            output.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                            ' Each value takes four bytes, most significant first. For example, 00
                            ' 00 5A 3C is 23100, which divided by 1000 gives "23.100".
                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(3) * 16777216 + bl * Data(4) * 65536 + bl * Data(5) * 256 + bl * Data(6))) / 1000), "0.000")
                            tmp = tmp & ",V," & output.GatherTime
                            hsh.Add("第1路电压", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(7) * 16777216 + bl * Data(8) * 65536 + bl * Data(9) * 256 + bl * Data(10))) / 1000), "0.000")
                            tmp = tmp & ",V," & output.GatherTime
                            hsh.Add("第2路电压", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(11) * 16777216 + bl * Data(12) * 65536 + bl * Data(13) * 256 + bl * Data(14))) / 1000), "0.000")
                            tmp = tmp & ",V," & output.GatherTime
                            hsh.Add("第3路电压", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(15) * 16777216 + bl * Data(16) * 65536 + bl * Data(17) * 256 + bl * Data(18))) / 1000), "0.000")
                            tmp = tmp & ",V," & output.GatherTime
                            hsh.Add("第4路电压", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(19) * 16777216 + bl * Data(20) * 65536 + bl * Data(21) * 256 + bl * Data(22))) / 1000), "0.000")
                            tmp = tmp & ",V," & output.GatherTime
                            hsh.Add("第5路电压", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(23) * 16777216 + bl * Data(24) * 65536 + bl * Data(25) * 256 + bl * Data(26))) / 1000), "0.000")
                            tmp = tmp & ",V," & output.GatherTime
                            hsh.Add("第6路电压", tmp)


                            ' The currents, and the powers below them, use a 1/10000 scale with
                            ' four decimals instead of the voltages' 1/1000.
                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(27) * 16777216 + bl * Data(28) * 65536 + bl * Data(29) * 256 + bl * Data(30))) / 10000), "0.0000")
                            tmp = tmp & ",A," & output.GatherTime
                            hsh.Add("总电流", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(31) * 16777216 + bl * Data(32) * 65536 + bl * Data(33) * 256 + bl * Data(34))) / 10000), "0.0000")
                            tmp = tmp & ",A," & output.GatherTime
                            hsh.Add("第1路电流", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(35) * 16777216 + bl * Data(36) * 65536 + bl * Data(37) * 256 + bl * Data(38))) / 10000), "0.0000")
                            tmp = tmp & ",A," & output.GatherTime
                            hsh.Add("第2路电流", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(39) * 16777216 + bl * Data(40) * 65536 + bl * Data(41) * 256 + bl * Data(42))) / 10000), "0.0000")
                            tmp = tmp & ",A," & output.GatherTime
                            hsh.Add("第3路电流", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(43) * 16777216 + bl * Data(44) * 65536 + bl * Data(45) * 256 + bl * Data(46))) / 10000), "0.0000")
                            tmp = tmp & ",A," & output.GatherTime
                            hsh.Add("第4路电流", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(47) * 16777216 + bl * Data(48) * 65536 + bl * Data(49) * 256 + bl * Data(50))) / 10000), "0.0000")
                            tmp = tmp & ",A," & output.GatherTime
                            hsh.Add("第5路电流", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(51) * 16777216 + bl * Data(52) * 65536 + bl * Data(53) * 256 + bl * Data(54))) / 10000), "0.0000")
                            tmp = tmp & ",A," & output.GatherTime
                            hsh.Add("第6路电流", tmp)


                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(55) * 16777216 + bl * Data(56) * 65536 + bl * Data(57) * 256 + bl * Data(58))) / 10000), "0.0000")
                            tmp = tmp & ",kW," & output.GatherTime
                            hsh.Add("总功率", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(59) * 16777216 + bl * Data(60) * 65536 + bl * Data(61) * 256 + bl * Data(62))) / 10000), "0.0000")
                            tmp = tmp & ",kW," & output.GatherTime
                            hsh.Add("第1路功率", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(63) * 16777216 + bl * Data(64) * 65536 + bl * Data(65) * 256 + bl * Data(66))) / 10000), "0.0000")
                            tmp = tmp & ",kW," & output.GatherTime
                            hsh.Add("第2路功率", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(67) * 16777216 + bl * Data(68) * 65536 + bl * Data(69) * 256 + bl * Data(70))) / 10000), "0.0000")
                            tmp = tmp & ",kW," & output.GatherTime
                            hsh.Add("第3路功率", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(71) * 16777216 + bl * Data(72) * 65536 + bl * Data(73) * 256 + bl * Data(74))) / 10000), "0.0000")
                            tmp = tmp & ",kW," & output.GatherTime
                            hsh.Add("第4路功率", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(75) * 16777216 + bl * Data(76) * 65536 + bl * Data(77) * 256 + bl * Data(78))) / 10000), "0.0000")
                            tmp = tmp & ",kW," & output.GatherTime
                            hsh.Add("第5路功率", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(79) * 16777216 + bl * Data(80) * 65536 + bl * Data(81) * 256 + bl * Data(82))) / 10000), "0.0000")
                            tmp = tmp & ",kW," & output.GatherTime
                            hsh.Add("第6路功率", tmp)

                            output.ValueHsh = hsh
                        ' Holds 14 four-byte values starting at byte 3, so the reply is 3 + 56 + 2
                        ' = 61 bytes.
                        Case 61        '读电能量测试数据
                            Dim hsh As New Dictionary(Of String, String)
                            output.DataType = CommandType.ReadElecData
                            output.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            ' Uses the same four-byte, most-significant-first layout, again
                            ' starting at byte 3. The seven forward energies use a 1/1000 scale.
                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(3) * 16777216 + bl * Data(4) * 65536 + bl * Data(5) * 256 + bl * Data(6))) / 1000), "0.000")
                            tmp = tmp & ",kWh," & output.GatherTime
                            hsh.Add("总正向有功电能", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(7) * 16777216 + bl * Data(8) * 65536 + bl * Data(9) * 256 + bl * Data(10))) / 1000), "0.000")
                            tmp = tmp & ",kWh," & output.GatherTime
                            hsh.Add("第1路正向有功电能", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(11) * 16777216 + bl * Data(12) * 65536 + bl * Data(13) * 256 + bl * Data(14))) / 1000), "0.000")
                            tmp = tmp & ",kWh," & output.GatherTime
                            hsh.Add("第2路正向有功电能", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(15) * 16777216 + bl * Data(16) * 65536 + bl * Data(17) * 256 + bl * Data(18))) / 1000), "0.000")
                            tmp = tmp & ",kWh," & output.GatherTime
                            hsh.Add("第3路正向有功电能", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(19) * 16777216 + bl * Data(20) * 65536 + bl * Data(21) * 256 + bl * Data(22))) / 1000), "0.000")
                            tmp = tmp & ",kWh," & output.GatherTime
                            hsh.Add("第4路正向有功电能", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(23) * 16777216 + bl * Data(24) * 65536 + bl * Data(25) * 256 + bl * Data(26))) / 1000), "0.000")
                            tmp = tmp & ",kWh," & output.GatherTime
                            hsh.Add("第5路正向有功电能", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(27) * 16777216 + bl * Data(28) * 65536 + bl * Data(29) * 256 + bl * Data(30))) / 1000), "0.000")
                            tmp = tmp & ",kWh," & output.GatherTime
                            hsh.Add("第6路正向有功电能", tmp)

                            ' From this value on, the scale is 1/10000 with four decimals, unlike
                            ' the forward energies before it.
                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(31) * 16777216 + bl * Data(32) * 65536 + bl * Data(33) * 256 + bl * Data(34))) / 10000), "0.0000")
                            tmp = tmp & ",kWh," & output.GatherTime
                            hsh.Add("总反向有功电能", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(35) * 16777216 + bl * Data(36) * 65536 + bl * Data(37) * 256 + bl * Data(38))) / 10000), "0.0000")
                            tmp = tmp & ",kWh," & output.GatherTime
                            hsh.Add("第1路反向有功电能", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(39) * 16777216 + bl * Data(40) * 65536 + bl * Data(41) * 256 + bl * Data(42))) / 10000), "0.0000")
                            tmp = tmp & ",kWh," & output.GatherTime
                            hsh.Add("第2路反向有功电能", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(43) * 16777216 + bl * Data(44) * 65536 + bl * Data(45) * 256 + bl * Data(46))) / 10000), "0.0000")
                            tmp = tmp & ",kWh," & output.GatherTime
                            hsh.Add("第3路反向有功电能", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(47) * 16777216 + bl * Data(48) * 65536 + bl * Data(49) * 256 + bl * Data(50))) / 10000), "0.0000")
                            tmp = tmp & ",kWh," & output.GatherTime
                            hsh.Add("第4路反向有功电能", tmp)

                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(51) * 16777216 + bl * Data(52) * 65536 + bl * Data(53) * 256 + bl * Data(54))) / 10000), "0.0000")
                            tmp = tmp & ",kWh," & output.GatherTime
                            hsh.Add("第5路反向有功电能", tmp)


                            tmp = Microsoft.VisualBasic.Format(((bl * (bl * Data(55) * 16777216 + bl * Data(56) * 65536 + bl * Data(57) * 256 + bl * Data(58))) / 10000), "0.0000")
                            tmp = tmp & ",kWh," & output.GatherTime
                            hsh.Add("第6路反向有功电能", tmp)

                            output.ValueHsh = hsh
                        Case (7)         '读单个寄存器命令
                            ' Replies to ReadAddr and ReadLdpbz are both 7 bytes, so
                            ' LocalData.CommandName decides which one this is. The name is cleared
                            ' after a match so that a later 7-byte reply is not taken for the same
                            ' command. If neither name is set, the result keeps DataType 0.
                            If LocalData.CommandName = "读地址" Then        '读地址
                                LocalData.CommandName = ""
                                output.DataType = CommandType.SearchSingle
                                ' Takes the address from the low data byte and reports it with
                                ' DataType SearchSingle.
                                output.Addr = bl * Data(4)
                            ElseIf LocalData.CommandName = "读零点屏蔽值" Then
                                LocalData.CommandName = ""
                                output.DataType = CommandType.ReadLdpbz
                                ' The value is read back unsigned, in the range 0 to 65535.
                                output.Ldpbz = bl * Data(3) * 256 + Data(4)
                            End If
                        Case (9)         '读波特率命令
                            output.DataType = CommandType.ReadBtl
                            ' Reverses the mapping in SetBtl. An unknown code shows a message box
                            ' and leaves BtlIndex at 0, but the object is still returned.
                            Select Case Data(4)

                                Case 4
                                    output.BtlIndex = 0
                                Case 8
                                    output.BtlIndex = 1
                                Case 16
                                    output.BtlIndex = 2
                                Case 32
                                    output.BtlIndex = 3
                                Case 64
                                    output.BtlIndex = 4
                                Case Else
                                    MsgBox("响应波特率数据不对", MsgBoxStyle.OkOnly, "系统提示")
                            End Select
                            output.ParityIndex = Data(6)
                        Case (17)         '读时钟
                            If LocalData.CommandName = "读时钟" Then
                                LocalData.CommandName = ""
                                output.DataType = CommandType.ReadTime
                                ' CDbl("00") is 0, so this line turns the byte value into text,
                                ' and Right keeps at most two characters. Values under 10 come out
                                ' as one digit, so 5 gives "5".
                                output.Years = Microsoft.VisualBasic.Right(CDbl("00") + Data(4), 2)

                                output.Months = Microsoft.VisualBasic.Right(CDbl("00") + Data(6), 2)

                                output.Days = Microsoft.VisualBasic.Right(CDbl("00") + Data(8), 2)

                                output.Hours = Microsoft.VisualBasic.Right(CDbl("00") + Data(10), 2)

                                output.Minutes = Microsoft.VisualBasic.Right(CDbl("00") + Data(12), 2)

                                output.Seconds = Microsoft.VisualBasic.Right(CDbl("00") + Data(14), 2)
                            ElseIf LocalData.CommandName = "单台搜索" Then
                                LocalData.CommandName = ""
                                output.DataType = CommandType.SearchSingle
                                output.Btl = LocalData.P_BTL
                                output.ModSetting = LocalData.ComSettings
                            End If

                        Case (11)        '读遮线器密码
                            output.DataType = CommandType.ReadZXPwd
                            output.MCShambles = Data(4)
                            ' Rebuilds the password as six hex digits from the three bytes, so 01
                            ' 23 45 gives "012345".
                            output.Pwd = Microsoft.VisualBasic.Right("00" & Hex(Data(6)), 2) & Microsoft.VisualBasic.Right("00" & Hex(Data(7)), 2) & Microsoft.VisualBasic.Right("00" & Hex(Data(8)), 2)
                        Case 13        '读电流量程
                            ' ReadUI and ReadIXz replies are both 13 bytes, so
                            ' LocalData.CommandName decides which one this is, and the name is
                            ' cleared after a match.
                            If LocalData.CommandName = "读电流量程" Then
                                LocalData.CommandName = ""
                                output.DataType = CommandType.ReadUI
                                output.I_Range_1 = bl * Data(3) * 256 + Data(4)
                                output.I_Range_2 = bl * Data(5) * 256 + Data(6)
                                output.I_Range_3 = bl * Data(7) * 256 + Data(8)
                                output.I_Range_4 = bl * Data(9) * 256 + Data(10)
                            ElseIf LocalData.CommandName = "读电流修正值" Then
                                LocalData.CommandName = ""
                                output.DataType = CommandType.ReadIXz
                                ' Correction values are read back unsigned, so a value that SetIXz
                                ' wrote as FFFB (−5) comes back as 65531.
                                output.I_Revise_1 = bl * Data(3) * 256 + Data(4)
                                output.I_Revise_2 = bl * Data(5) * 256 + Data(6)
                                output.I_Revise_3 = bl * Data(7) * 256 + Data(8)
                                output.I_Revise_4 = bl * Data(9) * 256 + Data(10)
                            End If

                    End Select
                Case &H10           '设置数据
                    ' Write replies echo the start register in bytes 2 and 3. Each byte is
                    ' formatted as two uppercase hex digits so the key matches the strings below;
                    ' for example, 00 6A gives "006A".
                    Select Case (Microsoft.VisualBasic.Right$("0" & Hex(Data(2)), 2) & Microsoft.VisualBasic.Right$("0" & Hex(Data(3)), 2))

                        Case "0300"    '设置地址
                            output.DataType = CommandType.SetAddr
                        Case "0304"    '设置波特率
                            output.DataType = CommandType.SetBtl
                        Case "006A"    '设置遮线器密码
                            output.DataType = CommandType.SetZXPwd
                        Case "0058"    '设置电流量程
                            output.DataType = CommandType.SetUI
                        Case "0064"    '设置电流修正值
                            output.DataType = CommandType.SetIXz
                        Case "FFFF"    '设置零电平屏蔽值
                            output.DataType = CommandType.SetLdpbz
                        Case "0500"    '设置时钟
                            output.DataType = CommandType.SetTime
                    End Select
            End Select
            ' A function code or read length not listed above still returns a new ModuleValue,
            ' with DataType left at 0.
            Return output
        Else
            Return Nothing
        End If
    End Function
End Class
