' Builds request frames for a three-phase meter module and decodes the replies it sends back. Each
' builder fills in an address byte and a function code: 03 reads, 10 writes several registers, 06
' writes one register and 53 queries the module type. It then adds a big-endian start register
' with a count or payload, and appends the two CRC bytes with the low byte first. DealData takes a
' whole reply and sorts it by function code, and 03 replies also by total length. It fills a new
' ModuleValue whose DataType tells the caller which request the reply answers. Two pairs of reads
' give replies of equal length, so the caller must set LocalData.CommandName before sending ReadMC
' or ReadUI, and DealData clears or consumes it.
Imports System.Math
''' <summary>
''' Holds no fields of its own. Every builder works from its arguments alone, and DealData reads
''' only the reply plus the shared LocalData.CommandName, P_BTL and ComSettings.
''' </summary>
Public Class MIVOTIX_DTSD208Driver
    '声明传感器相应数据类型的数据结构
    ''' <summary>
    ''' MIVOTIX-DTSD208设备通讯数据
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ModuleValue
        ''' <summary>
        ''' 长度
        ''' </summary>
        ''' <remarks></remarks>
        Public Length As Long
        ''' <summary>
        ''' 模块波特率
        ''' </summary>
        ''' <remarks></remarks>
        Public ModBtl As String
        ''' <summary>
        ''' 模块通讯口设置，数据位、停止位等
        ''' </summary>
        ''' <remarks></remarks>
        Public ModSetting As String
        ''' <summary>
        ''' 当前地址
        ''' </summary>
        ''' <remarks></remarks>
        Public Addr As Integer
        ''' <summary>
        ''' 当前的额定电压（一次值）
        ''' </summary>
        ''' <remarks>单位为V</remarks>
        Public U0 As Integer = 250
        ''' <summary>
        ''' 当前的额定电流（一次值）
        ''' </summary>
        ''' <remarks>单位为A</remarks>
        Public I0 As Integer = 5
        ''' <summary>
        ''' 电压变比
        ''' </summary>
        ''' <remarks></remarks>
        Public Ubb As Integer = 1
        ''' <summary>
        ''' 电流变比
        ''' </summary>
        ''' <remarks></remarks>
        Public Ibb As Integer = 1
        ''' <summary>
        ''' 模块波特率
        ''' </summary>
        ''' <remarks></remarks>
        Public Btl As String
        ''' <summary>
        ''' 版本号
        ''' </summary>
        ''' <remarks></remarks>
        Public Version As String
        ''' <summary>
        ''' 校验码
        ''' </summary>
        ''' <remarks></remarks>
        Public Verfy As String
        ''' <summary>
        ''' 编号
        ''' </summary>
        ''' <remarks></remarks>
        Public ModType As String = ""
        ''' <summary>
        ''' 数据类型
        ''' </summary>
        ''' <remarks></remarks>
        Public DataType As CommandType
        ''' <summary>
        ''' 数据采集时间
        ''' </summary>
        ''' <remarks></remarks>
        Public GatherTime As String

        ''' <summary>
        ''' 数据采集的结果集合
        ''' </summary>
        ''' <remarks></remarks>
        Public ValueHsh As New Dictionary(Of String, String)
        ''' <summary>
        ''' 波特率选项的下标
        ''' </summary>
        ''' <remarks></remarks>
        Public BtlIndex As Integer
        ''' <summary>
        ''' 校验位设置
        ''' </summary>
        ''' <remarks></remarks>
        Public ParityIndex As Integer
        ''' <summary>
        ''' 数据位设置下标
        ''' </summary>
        ''' <remarks></remarks>
        Public DataBitsIndex As Integer
        ''' <summary>
        ''' 停止位的下标
        ''' </summary>
        ''' <remarks></remarks>
        Public StopBitsIndex As Integer
        ''' <summary>
        ''' 模块数据刷新时间
        ''' </summary>
        ''' <remarks></remarks>
        Public UpdateDataTime As Integer
        ''' <summary>
        ''' 脉冲常数
        ''' </summary>
        ''' <remarks></remarks>
        Public MC As String
        ''' <summary>
        ''' 组号
        ''' </summary>
        ''' <remarks></remarks>
        Public ZXStr As String
        ''' <summary>
        ''' 通讯密码
        ''' </summary>
        ''' <remarks></remarks>
        Public Pwd As String
        ''' <summary>
        ''' 组合有功总电能数组，用于数据比对，方便
        ''' </summary>
        ''' <remarks></remarks>
        Public DNArr As New ArrayList
        ''' <summary>
        ''' 年
        ''' </summary>
        ''' <remarks></remarks>
        Public Years As String
        ''' <summary>
        ''' 月
        ''' </summary>
        ''' <remarks></remarks>
        Public Months As String
        ''' <summary>
        ''' 日
        ''' </summary>
        ''' <remarks></remarks>
        Public Days As String
        ''' <summary>
        ''' 星期
        ''' </summary>
        ''' <remarks></remarks>
        Public Weeks As String
        ''' <summary>
        ''' 时
        ''' </summary>
        ''' <remarks></remarks>
        Public Hours As String
        ''' <summary>
        ''' 分
        ''' </summary>
        ''' <remarks></remarks>
        Public Minutes As String
        ''' <summary>
        ''' 秒
        ''' </summary>
        ''' <remarks></remarks>
        Public Seconds As String
        ''' <summary>
        ''' Pulse-constant selection that SetMC and SetMC06 send as one byte. DealData accepts 0 to
        ''' 2 from a reply and stores 0 for anything else.
        ''' </summary>
        Public MCList As Integer
    End Class
    ''' <summary>
    ''' 命令类型
    ''' </summary>
    ''' <remarks></remarks>
    Enum CommandType
        ''' <summary>
        ''' 搜索单只模块
        ''' </summary>
        ''' <remarks></remarks>
        SearchData = 1
        ''' <summary>
        ''' 读脉冲
        ''' </summary>
        ''' <remarks></remarks>
        ReadDcs = 2
        ''' <summary>
        ''' 读电能数据
        ''' </summary>
        ''' <remarks></remarks>
        ReadElec = 3
        ''' <summary>
        ''' 读实时脉冲
        ''' </summary>
        ''' <remarks></remarks>
        ReadDCSSJ = 4
        ''' <summary>
        ''' 设置电能
        ''' </summary>
        ''' <remarks></remarks>
        setElec = 5
        ''' <summary>
        '''  读取模块类型
        ''' </summary>
        ''' <remarks></remarks>
        ReadModType = 6
        ''' <summary>
        ''' 读地址
        ''' </summary>
        ''' <remarks></remarks>
        ReadAddr = 7
        ''' <summary>
        ''' 设置地址
        ''' </summary>
        ''' <remarks></remarks>
        SetAddr = 8
        ''' <summary>
        ''' DealData sets ReadBtl, ReadTime, ReadZXPwd, ReadUIBB and ReadMClist from 03 replies and
        ''' the Set members from write echoes. SetPKG marks the echo of register A000, which SetKG
        ''' writes.
        ''' </summary>
        ReadBtl = 9
        SetBTL = 10
        ReadTime = 11
        SetTime = 12
        ReadZXPwd = 13
        SetZXPwd = 14
        ReadUIBB = 15
        SetUIBB = 16
        ReadMClist = 17
        SetMClist = 18
        SetPKG = 19
    End Enum
#Region "命令下发"
    '搜单只、端口直接连的模块
    ''' <summary>
    ''' 搜索单只模块命令
    ''' </summary>
    ''' <param name="Addr">地址</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SearchSingleCmd(Addr As Integer) As Byte()
        ' Frame: address, function 03, start register 0007, count 6. Six registers come back as 12
        ' data bytes, so the reply is 3 + 12 + 2 = 17 bytes, the length DealData treats as
        ' SearchData.
        Dim dt(5) As Byte
        Dim CrcVal As Long '校验码
        Dim CrcStr As String
        Dim his As Byte
        Dim lows As Byte
        ' Addr is stored into a Byte, so it must lie in 0 to 255. VB's checked conversion raises
        ' OverflowException for anything else.
        dt(0) = Addr
        dt(1) = &H3
        dt(2) = &H0
        dt(3) = &H7
        dt(4) = &H0
        dt(5) = &H6
        ' CRC covers only the six header bytes. The checksum is appended after this call, so it
        ' never feeds into its own calculation.
        CrcVal = CRC(dt)
        ' The checksum becomes exactly four hex digits: the zero prefix pads short values and
        ' Right keeps the last four. So &H5 becomes "0005" and splits into high 00 and low 05, and
        ' &H1A2B gives his = &H1A and lows = &H2B.
        CrcStr = Right("0000" & Hex(CrcVal), 4)
        his = Val("&H" & CrcStr.Substring(0, 2))
        lows = Val("&H" & CrcStr.Substring(2, 2))
        ' ReDim Preserve adds two bytes and keeps the header. The low byte goes first, so the
        ' frame for &H1A2B ends 2B 1A; every builder below repeats this tail.
        ReDim Preserve dt(7)
        dt(6) = lows
        dt(7) = his
        Return dt
    End Function
    ''' <summary>
    ''' 读模块类型
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SearchModType(Addr As Integer) As Byte()
        ' Uses function code 53 with start 0000 and count 8. DealData recognises the reply by that
        ' function code alone: it reads a version word from bytes 3 and 4 and fourteen characters
        ' from bytes 5 to 18.
        Dim dt(5) As Byte
        Dim CrcVal As Long '校验码
        Dim CrcStr As String
        Dim his As Byte
        Dim lows As Byte
        dt(0) = Addr
        dt(1) = &H53
        dt(2) = &H0
        dt(3) = &H0
        dt(4) = &H0
        dt(5) = &H8
        CrcVal = CRC(dt)
        CrcStr = Right("0000" & Hex(CrcVal), 4)
        his = Val("&H" & CrcStr.Substring(0, 2))
        lows = Val("&H" & CrcStr.Substring(2, 2))
        ReDim Preserve dt(7)
        dt(6) = lows
        dt(7) = his
        Return dt
    End Function


    '读取各项数据
    ''' <summary>
    ''' 读取模块数据
    ''' </summary>
    ''' <param name="Addr">模块地址</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadData(Addr As Integer) As Byte()
        ' Reads 44 (&H2C) registers from 016E. The 88 data bytes give a 93-byte reply, which
        ' DealData decodes as voltages, currents, powers, power factors, angles and frequency.
        Dim dt(5) As Byte
        Dim CrcVal As Long '校验码
        Dim CrcStr As String
        Dim his As Byte
        Dim lows As Byte
        dt(0) = Addr
        dt(1) = &H3
        dt(2) = &H1
        dt(3) = &H6E
        dt(4) = &H0
        dt(5) = &H2C
        CrcVal = CRC(dt)

        CrcStr = Right("0000" & Hex(CrcVal), 4)
        his = Val("&H" & CrcStr.Substring(0, 2))
        lows = Val("&H" & CrcStr.Substring(2, 2))
        ReDim Preserve dt(7)
        dt(6) = lows
        dt(7) = his
        Return dt
    End Function
    ''' <summary>
    ''' 读电能
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadElec(Addr As Integer)
        ' Reads 22 (&H16) registers from 0100. The 44 data bytes give a 49-byte reply, which
        ' DealData splits into eleven 4-byte energy totals.
        Dim dt(5) As Byte
        Dim CrcVal As Long '校验码
        Dim CrcStr As String
        Dim his As Byte
        Dim lows As Byte
        dt(0) = Addr
        dt(1) = &H3
        dt(2) = &H1
        dt(3) = &H0
        dt(4) = &H0
        dt(5) = &H16
        CrcVal = CRC(dt)
        CrcStr = Right("0000" & Hex(CrcVal), 4)
        his = Val("&H" & CrcStr.Substring(0, 2))
        lows = Val("&H" & CrcStr.Substring(2, 2))
        ReDim Preserve dt(7)
        dt(6) = lows
        dt(7) = his
        Return dt
    End Function
    ''' <summary>
    ''' 读模块地址
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadAddr(Addr As Integer)
        ' Uses the same start register as SearchSingleCmd but count 1, so only the address
        ' register returns. ReadMC replies are also 7 bytes, so the reply is decoded as ReadAddr
        ' unless LocalData.CommandName marks a pulse-constant read.
        Dim dt(5) As Byte
        Dim CrcVal As Long '校验码
        Dim CrcStr As String
        Dim his As Byte
        Dim lows As Byte
        dt(0) = Addr
        dt(1) = &H3
        dt(2) = &H0
        dt(3) = &H7
        dt(4) = &H0
        dt(5) = &H1
        CrcVal = CRC(dt)
        CrcStr = Right("0000" & Hex(CrcVal), 4)
        his = Val("&H" & CrcStr.Substring(0, 2))
        lows = Val("&H" & CrcStr.Substring(2, 2))
        ReDim Preserve dt(7)
        dt(6) = lows
        dt(7) = his
        Return dt
    End Function
    ''' <summary>
    ''' 设置模块地址
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="Mv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetAddr(Addr As Integer, Mv As ModuleValue)
        ' Function 10 writes one register (count 0001, byte count 02) at 0007. Addr is the address
        ' the module answers to now and Mv.Addr is the new one. dt(7), the high byte of the value,
        ' stays 0 from the array default, so only 0 to 255 can be set.
        Dim dt(8) As Byte
        Dim CrcVal As Long '校验码
        Dim CrcStr As String
        Dim his As Byte
        Dim lows As Byte
        dt(0) = Addr
        dt(1) = &H10
        dt(2) = &H0
        dt(3) = &H7
        dt(4) = &H0
        dt(5) = &H1
        dt(6) = &H2
        dt(8) = Mv.Addr
        CrcVal = CRC(dt)
        CrcStr = Right("0000" & Hex(CrcVal), 4)
        his = Val("&H" & CrcStr.Substring(0, 2))
        lows = Val("&H" & CrcStr.Substring(2, 2))
        ReDim Preserve dt(10)
        dt(9) = lows
        dt(10) = his
        Return dt
    End Function
    ''' <summary>
    ''' Reads two registers from 0064 holding the baud code and the data-bit, parity and stop-bit
    ''' codes. DealData decodes the 9-byte reply in its dtNum = 9 branch, which reverses SetBTL.
    ''' </summary>
    Public Function ReadBTL(Addr As Integer)
        Dim dt(5) As Byte
        Dim CrcVal As Long '校验码
        Dim CrcStr As String
        Dim his As Byte
        Dim lows As Byte
        dt(0) = Addr
        dt(1) = &H3
        dt(2) = &H0
        dt(3) = &H64
        dt(4) = &H0
        dt(5) = &H2
        CrcVal = CRC(dt)

        CrcStr = Right("0000" & Hex(CrcVal), 4)
        his = Val("&H" & CrcStr.Substring(0, 2))
        lows = Val("&H" & CrcStr.Substring(2, 2))
        ReDim Preserve dt(7)
        dt(6) = lows
        dt(7) = his
        Return dt
    End Function
    ''' <summary>
    ''' Writes the same two registers as ReadBTL with byte count 4. The first register is dt(7) = 0
    ''' and dt(8) = baud code; the second is dt(9) = data bits and dt(10) = parity and stop bits.
    ''' </summary>
    Public Function SetBTL(Addr As Integer, Mv As ModuleValue)
        Dim dt(10) As Byte
        Dim CrcVal As Long '校验码
        Dim CrcStr As String
        Dim his As Byte
        Dim lows As Byte
        dt(0) = Addr
        dt(1) = &H10
        dt(2) = &H0
        dt(3) = &H64
        dt(4) = &H0
        dt(5) = &H2
        dt(6) = &H4

        ' BtlIndex 0 to 4 maps to codes 4, 8, 16, 32 and 64 (hex 04 to 40), and any other index
        ' leaves dt(8) at 0. DealData maps these same codes back to the index.
        Select Case Mv.BtlIndex
            Case 0
                dt(8) = &H4
            Case 1
                dt(8) = &H8
            Case 2
                dt(8) = &H10
            Case 3
                dt(8) = &H20
            Case 4
                dt(8) = &H40
        End Select

        Dim ParityStr As String = ""
        '数据位
        Select Case Mv.DataBitsIndex
            ' Index 0 to 3 means 8, 7, 6 or 5 data bits, counting down. DealData recovers the
            ' index from the bit count with the same table.
            Case 0
                dt(9) = &H8
            Case 1
                dt(9) = &H7
            Case 2
                dt(9) = &H6
            Case 3
                dt(9) = &H5
        End Select
        '校验位
        Select Case Mv.ParityIndex       '"无校验","偶校验","奇校验"

            ' Parity index 0, 1 or 2 becomes the hex digit 1, 2 or 4, which forms the high nibble
            ' of dt(10).
            Case 0
                ParityStr = "1"
            Case 1
                ParityStr = "2"
            Case 2
                ParityStr = "4"
        End Select
        '停止位
        ParityStr = ParityStr & Mv.StopBitsIndex + 1
        ' CByte reads the text as hex, so "21" becomes &H21 = 33. With a parity index outside 0 to
        ' 2, ParityStr holds only the stop-bit digit.
        dt(10) = CByte("&H" & ParityStr)

        CrcVal = CRC(dt)

        CrcStr = Right("0000" & Hex(CrcVal), 4)
        his = Val("&H" & CrcStr.Substring(0, 2))
        lows = Val("&H" & CrcStr.Substring(2, 2))
        ReDim Preserve dt(12)
        dt(11) = lows
        dt(12) = his
        Return dt
    End Function
    ''' <summary>
    ''' Reads seven registers from 0000. The 14 data bytes make the 19-byte reply that DealData
    ''' decodes as ReadTime.
    ''' </summary>
    Public Function ReadTime(Addr As Integer)
        Dim dt(5) As Byte
        Dim CrcVal As Long '校验码
        Dim CrcStr As String
        Dim his As Byte
        Dim lows As Byte
        dt(0) = Addr
        dt(1) = &H3
        dt(2) = &H0
        dt(3) = &H0
        dt(4) = &H0
        dt(5) = &H7
        CrcVal = CRC(dt)

        CrcStr = Right("0000" & Hex(CrcVal), 4)
        his = Val("&H" & CrcStr.Substring(0, 2))
        lows = Val("&H" & CrcStr.Substring(2, 2))
        ReDim Preserve dt(7)
        dt(6) = lows
        dt(7) = his
        Return dt
    End Function
    ''' <summary>
    ''' Writes seven registers from 0000 with byte count 14. Each register has high byte 0 and one
    ''' clock field as its low byte, in the order seconds, minutes, hours, weekday, day, month,
    ''' year.
    ''' </summary>
    Public Function SetTime(Addr As Integer, Mv As ModuleValue)
        Dim dt(20) As Byte
        Dim CrcVal As Long '校验码
        Dim CrcStr As String
        Dim his As Byte
        Dim lows As Byte
        dt(0) = Addr
        dt(1) = &H10
        dt(2) = &H0
        dt(3) = &H0
        dt(4) = &H0
        dt(5) = &H7
        dt(6) = &HE  '14字节
        dt(7) = &H0
        ' Each field string is read as hex, so its decimal digits pass through unchanged as
        ' nibbles. Minutes "30" is sent as &H30 (48), and DealData's Hex turns 48 back into "30".
        ' A field whose hex value exceeds 255 overflows the Byte.
        dt(8) = Val("&H" & Mv.Seconds)
        dt(9) = &H0
        dt(10) = Val("&H" & Mv.Minutes)
        dt(11) = &H0
        dt(12) = Val("&H" & Mv.Hours)
        dt(13) = &H0
        dt(14) = Val("&H" & Mv.Weeks)
        dt(15) = &H0
        dt(16) = Val("&H" & Mv.Days)
        dt(17) = &H0
        dt(18) = Val("&H" & Mv.Months)
        dt(19) = &H0
        dt(20) = Val("&H" & Mv.Years)
        CrcVal = CRC(dt)

        CrcStr = Right("0000" & Hex(CrcVal), 4)
        his = Val("&H" & CrcStr.Substring(0, 2))
        lows = Val("&H" & CrcStr.Substring(2, 2))
        ReDim Preserve dt(22)
        dt(21) = lows
        dt(22) = his
        Return dt
    End Function

    '读通讯密码
    ''' <summary>
    ''' 读通讯密码
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadZXPwd(Addr As Integer)
        ' Reads four registers from 000D: group number, pulse constant and password. The 13-byte
        ' reply is the same length as ReadUI's, so DealData tells them apart by
        ' LocalData.CommandName.
        Dim dt(5) As Byte
        Dim CrcVal As Long '校验码
        Dim CrcStr As String
        Dim his As Byte
        Dim lows As Byte
        dt(0) = Addr
        dt(1) = &H3
        dt(2) = &H0
        dt(3) = &HD
        dt(4) = &H0
        dt(5) = &H4
        CrcVal = CRC(dt)
        CrcStr = Right("0000" & Hex(CrcVal), 4)
        his = Val("&H" & CrcStr.Substring(0, 2))
        lows = Val("&H" & CrcStr.Substring(2, 2))
        ReDim Preserve dt(7)
        dt(6) = lows
        dt(7) = his
        Return dt
    End Function
    ''' <summary>
    ''' 设置组号和通讯密码
    ''' </summary>
    ''' <param name="Mv">模块值</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetZXPwd(Addr As Integer, Mv As ModuleValue)
        ' Byte count 8 covers four registers: dt(7) and dt(8) hold the group, dt(9) and dt(10) the
        ' pulse constant, and dt(11) to dt(14) a zero byte followed by the three password bytes.
        Dim dt(14) As Byte
        Dim CrcVal As Long '校验码
        Dim CrcStr As String
        Dim his As Byte
        Dim lows As Byte
        dt(0) = Addr
        dt(1) = &H10
        dt(2) = &H0
        dt(3) = &HD
        dt(4) = &H0
        dt(5) = &H4
        dt(6) = &H8
        dt(7) = &H0
        Dim us As String
        us = Mv.ZXStr
        ' Up to four characters from each end of ZXStr go through BCDToHex. The joined result is
        ' read as one hex byte, so it must come to 0 to 255 or CByte throws.
        Dim strzx As String = BCDToHex(Left(us, 4)) & BCDToHex(Right(us, 4))
        dt(8) = CByte("&H" & strzx)
        ' Hex converts the numeric text of MC, which is written big-endian. MC "3200" gives "C80",
        ' padded to "0C80", so dt(9) = &H0C and dt(10) = &H80; DealData rebuilds 12 * 256 + 128 =
        ' 3200.
        us = Right("0000" & Hex(Mv.MC), 4)
        dt(9) = Val("&H" & Left(us, 2))
        dt(10) = Val("&H" & Right(us, 2))
        dt(11) = &H0
        ' Pwd is cut or padded to six characters and each pair is read as hex. "123456" is sent as
        ' bytes 12 34 56, and DealData reads back the same text with Hex. Characters outside 0-9
        ' and A-F make CByte throw.
        us = Right("000000" & Mv.Pwd, 6)
        dt(12) = CByte("&H" & Left(us, 2))
        dt(13) = CByte("&H" & Mid(us, 3, 2))
        dt(14) = CByte("&H" & Right(us, 2))
        CrcVal = CRC(dt)
        CrcStr = Right("0000" & Hex(CrcVal), 4)
        his = Val("&H" & CrcStr.Substring(0, 2))
        lows = Val("&H" & CrcStr.Substring(2, 2))
        ReDim Preserve dt(16)
        dt(15) = lows
        dt(16) = his
        Return dt
    End Function

    '读额定电压电流值
    ''' <summary>
    '''  读额定电压电流值
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadUI(Addr As Integer)
        ' Reads four registers from 0009: voltage ratio, current ratio, rated voltage and rated
        ' current, the same order SetUI writes. DealData picks ReadUIBB for the 13-byte reply only
        ' when CommandName holds the range-read text.
        Dim dt(5) As Byte
        Dim CrcVal As Long '校验码
        Dim CrcStr As String
        Dim his As Byte
        Dim lows As Byte
        dt(0) = Addr
        dt(1) = &H3
        dt(2) = &H0
        dt(3) = &H9
        dt(4) = &H0
        dt(5) = &H4
        CrcVal = CRC(dt)
        CrcStr = Right("0000" & Hex(CrcVal), 4)
        his = Val("&H" & CrcStr.Substring(0, 2))
        lows = Val("&H" & CrcStr.Substring(2, 2))
        ReDim Preserve dt(7)
        dt(6) = lows
        dt(7) = his
        Return dt

    End Function
    ''' <summary>
    ''' 设置额定电压电流
    ''' </summary>
    ''' <param name="Mv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetUI(Addr As Integer, Mv As ModuleValue)
        Dim dt(14) As Byte
        Dim CrcVal As Long '校验码
        Dim CrcStr As String
        Dim his As Byte
        Dim lows As Byte
        Dim UIStr As String = ""
        dt(0) = Addr
        dt(1) = &H10
        dt(2) = &H0
        dt(3) = &H9
        dt(4) = &H0
        dt(5) = &H4
        dt(6) = &H8  '长度->8
        ' Each value is written as a big-endian 16-bit word: U0 = 250 gives "00FA", so bytes 00
        ' FA. Right keeps only four hex digits, so values above 65535 lose their upper digits.
        UIStr = Right("0000" & Hex(Mv.Ubb), 4)
        dt(7) = CByte("&H" & Left(UIStr, 2))
        dt(8) = CByte("&H" & Right(UIStr, 2))

        UIStr = Right("0000" & Hex(Mv.Ibb), 4)
        dt(9) = CByte("&H" & Left(UIStr, 2))
        dt(10) = CByte("&H" & Right(UIStr, 2))

        UIStr = Right("0000" & Hex(Mv.U0), 4)
        dt(11) = CByte("&H" & Left(UIStr, 2))
        dt(12) = CByte("&H" & Right(UIStr, 2))

        UIStr = Right("0000" & Hex(Mv.I0), 4)
        dt(13) = CByte("&H" & Left(UIStr, 2))
        dt(14) = CByte("&H" & Right(UIStr, 2))

        CrcVal = CRC(dt)
        CrcStr = Right("0000" & Hex(CrcVal), 4)
        his = Val("&H" & CrcStr.Substring(0, 2))
        lows = Val("&H" & CrcStr.Substring(2, 2))
        ReDim Preserve dt(16)
        dt(15) = lows
        dt(16) = his
        Return dt
    End Function
    '读脉冲常数
    ''' <summary>
    ''' 读取脉冲常数列表
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadMC(Addr As Integer)
        ' Reads one register at 11E1. The 7-byte reply is the same length as ReadAddr's, so
        ' LocalData.CommandName must hold the pulse-read text for DealData to decode it as
        ' ReadMClist.
        Dim dt(5) As Byte
        Dim CrcVal As Long '校验码
        Dim CrcStr As String
        Dim his As Byte
        Dim lows As Byte
        dt(0) = Addr
        dt(1) = &H3
        dt(2) = &H11
        dt(3) = &HE1
        dt(4) = &H0
        dt(5) = &H1
        CrcVal = CRC(dt)
        CrcStr = Right("0000" & Hex(CrcVal), 4)
        his = Val("&H" & CrcStr.Substring(0, 2))
        lows = Val("&H" & CrcStr.Substring(2, 2))
        ReDim Preserve dt(7)
        dt(6) = lows
        dt(7) = his
        Return dt
    End Function
    ''' <summary>
    ''' Writes MCList to 11E1 with function 10; only the low byte carries the value and dt(7) stays
    ''' 0. The echoed register address 11E1 maps back to SetMClist.
    ''' </summary>
    Public Function SetMC(Addr As Integer, Mv As ModuleValue)
        Dim dt(8) As Byte
        Dim CrcVal As Long '校验码
        Dim CrcStr As String
        Dim his As Byte
        Dim lows As Byte
        Dim UIStr As String = ""
        dt(0) = Addr
        dt(1) = &H10
        dt(2) = &H11
        dt(3) = &HE1
        dt(4) = &H0
        dt(5) = &H1
        dt(6) = &H2
        dt(7) = &H0
        dt(8) = Mv.MCList


        CrcVal = CRC(dt)
        CrcStr = Right("0000" & Hex(CrcVal), 4)
        his = Val("&H" & CrcStr.Substring(0, 2))
        lows = Val("&H" & CrcStr.Substring(2, 2))
        ReDim Preserve dt(10)
        dt(9) = lows
        dt(10) = his
        Return dt
    End Function
    ''' <summary>
    ''' Writes the same register with function 06, which puts the value straight after the register
    ''' address with no count or byte count. DealData also recognises the 06 echo of 11E1 as
    ''' SetMClist.
    ''' </summary>
    Public Function SetMC06(Addr As Integer, Mv As ModuleValue)
        Dim dt(5) As Byte
        Dim CrcVal As Long '校验码
        Dim CrcStr As String
        Dim his As Byte
        Dim lows As Byte
        Dim UIStr As String = ""
        dt(0) = Addr
        dt(1) = &H6
        dt(2) = &H11
        dt(3) = &HE1
        dt(4) = &H0
        dt(5) = Mv.MCList

        CrcVal = CRC(dt)
        CrcStr = Right("0000" & Hex(CrcVal), 4)
        his = Val("&H" & CrcStr.Substring(0, 2))
        lows = Val("&H" & CrcStr.Substring(2, 2))
        ReDim Preserve dt(7)
        dt(6) = lows
        dt(7) = his
        Return dt
    End Function
    '跨管校准
    Public Function SetKG(Addr As Integer)
        ' Writes the fixed word 5A A5 to register A000. DealData reports its echo as SetPKG.
        Dim dt(8) As Byte
        Dim CrcVal As Long '校验码
        Dim CrcStr As String
        Dim his As Byte
        Dim lows As Byte
        dt(0) = Addr
        dt(1) = &H10
        dt(2) = &HA0
        dt(3) = &H0
        dt(4) = &H0
        dt(5) = &H1
        dt(6) = &H2
        dt(7) = &H5A
        dt(8) = &HA5
        CrcVal = CRC(dt)
        CrcStr = Right("0000" & Hex(CrcVal), 4)
        his = Val("&H" & CrcStr.Substring(0, 2))
        lows = Val("&H" & CrcStr.Substring(2, 2))
        ReDim Preserve dt(10)
        dt(9) = lows
        dt(10) = his
        Return dt
    End Function
    '清电能
    Public Function ClearDN(Addr As Integer)
        ' Writes 0000 to register 11E0. DealData reports its echo as setElec.
        Dim dt(8) As Byte
        Dim CrcVal As Long '校验码
        Dim CrcStr As String
        Dim his As Byte
        Dim lows As Byte
        dt(0) = Addr
        dt(1) = &H10    '功能码
        dt(2) = &H11
        dt(3) = &HE0
        dt(4) = &H0
        dt(5) = &H1
        dt(6) = &H2
        dt(7) = &H0
        dt(8) = &H0
        CrcVal = CRC(dt)
        CrcStr = Right("0000" & Hex(CrcVal), 4)
        his = Val("&H" & CrcStr.Substring(0, 2))
        lows = Val("&H" & CrcStr.Substring(2, 2))
        ReDim Preserve dt(10)
        dt(9) = lows
        dt(10) = his
        Return dt
    End Function
#End Region

    ''' <summary>
    ''' Expects a complete reply including the CRC, because the length tests count those two bytes.
    ''' It returns Nothing when JudgeCheck rejects the frame, when the function code is not 06, 53,
    ''' 03 or 10, or when a baud reply holds an unknown code. An 03 reply of any other length
    ''' returns a ModuleValue with DataType left at 0.
    ''' </summary>
    Public Function DealData(Data As Byte(), U0 As Double, I0 As Double, Ubb As Double, Ibb As Double) As ModuleValue
        Dim mdv As New ModuleValue
        Dim hsh As New Dictionary(Of String, String)
        ' InitVal stays 1 and never scales a value. Placed first in each product, it makes the
        ' arithmetic Double, which keeps Data(i) * 16777216 from overflowing Integer when the top
        ' byte is 128 or more.
        Dim InitVal As Double = 1        '初值(除脉冲常数)'一般讲除以脉冲常数
        Dim InitDNVal As Double = 0  '初值（电能）
        Dim InitDeffVal As Double = 0 '初值（电压电流）
        Dim InitLoadRateVal As Double = 0 '初值(负载率)
        Dim res As String = ""
        Dim vlist As New ArrayList
        InitVal = 1
        If JudgeCheck(Data) Then
            If Data(1) = &H6 Then
                ' Each register byte becomes two uppercase hex digits, so bytes 11 E1 give "11E1".
                ' An 06 echo of any other address leaves DataType at 0.
                Dim str2 As String = Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
                Select Case str2
                    Case "11E1"
                        mdv.DataType = CommandType.SetMClist
                End Select
            ElseIf Data(1) = &H53 Then
                mdv.DataType = CommandType.ReadModType
                ' Bytes 3 and 4 form a word that is divided by 1000: 04 B0 is 1200, shown as
                ' "V1.2".
                res = "V" & Format((InitVal * Data(3) * 256 + Data(4)) / 1000, "#0.0")
                mdv.Version = res
                res = ""
                ' Bytes 5 to 18 become fourteen characters, one per byte through Chr. A reply
                ' shorter than 19 bytes raises IndexOutOfRangeException here.
                For i As Integer = 5 To 18
                    res &= Chr(Data(i))
                Next
                mdv.ModType = res
            ElseIf Data(1) = &H3 Then

                ' For 03 replies the byte count alone identifies the request. The counts are 7, 9,
                ' 13, 17, 19, 49 and 93, each 3 header bytes plus two per register plus 2 CRC
                ' bytes.
                Dim dtNum As Integer = Data.Length
                If dtNum = 7 Then
                    ' ReadAddr and ReadMC both give 7-byte replies. The command name is cleared
                    ' here so a later address reply is not taken for a pulse read.
                    If LocalData.CommandName.Trim() = "读脉冲" Then
                        LocalData.CommandName = ""
                        mdv.DataType = CommandType.ReadMClist
                        ' The register's low byte, Data(4), must be 0 to 2; anything else is
                        ' stored as 0.
                        If Data(4) >= 0 And Data(4) <= 2 Then
                            mdv.MCList = Data(4)
                        Else
                            mdv.MCList = 0
                        End If

                    Else
                        mdv.DataType = CommandType.ReadAddr
                        ' Otherwise the single register is the module address, taken from its low
                        ' byte.
                        mdv.Addr = CInt(InitVal * Data(4))
                    End If

                ElseIf dtNum = 13 Then
                    ' Compared without Trim, unlike the 7-byte test. ReadUI and ReadZXPwd replies
                    ' are both 13 bytes long.
                    If LocalData.CommandName = "读量程" Then
                        LocalData.CommandName = ""
                        mdv.DataType = CommandType.ReadUIBB
                        Dim Start As Integer = 3

                        InitVal = 1
                        ' The words from Data(3) onward come in SetUI's order, each as high byte
                        ' times 256 plus low byte: 00 FA gives 250.
                        mdv.Ubb = CInt(InitVal * Data(Start) * 256 + Data(Start + 1))
                        mdv.Ibb = CInt(InitVal * Data(Start + 2) * 256 + Data(Start + 3))
                        mdv.U0 = CInt(InitVal * Data(Start + 4) * 256 + Data(Start + 5))
                        mdv.I0 = CInt(InitVal * Data(Start + 6) * 256 + Data(Start + 7))
                    Else
                        mdv.DataType = CommandType.ReadZXPwd
                        InitVal = 1
                        Dim Start As Integer = 3

                        ' Only the low byte of the first register is used. Each of its two hex
                        ' digits goes through ZHuanHuan to rebuild ZXStr.
                        res = Right("00" & Hex(Data(Start + 1)), 2)
                        res = ZHuanHuan(Left(res, 1)) & ZHuanHuan(Right(res, 1))
                        mdv.ZXStr = res
                        mdv.MC = CStr(InitVal * Data(Start + 2) * 256 + Data(Start + 3))
                        ' The password is the three bytes after a zero byte, each turned into two
                        ' hex digits, which reverses SetZXPwd.
                        mdv.Pwd = Right("00" & Hex(Data(Start + 5)), 2) & Right("00" & Hex(Data(Start + 6)), 2) & Right("00" & Hex(Data(Start + 7)), 2)

                    End If

                ElseIf dtNum = 17 Then
                    Dim Start As Integer = 3
                    mdv.DataType = CommandType.SearchData
                    ' SearchSingleCmd reads from register 0007, so the address is the low byte of
                    ' the first word. The ratio words follow at Start + 4 and + 6 and the rated
                    ' values at + 8 and + 10, the same layout ReadUI reads from 0009.
                    mdv.Addr = Data(4)
                    mdv.U0 = CInt(InitVal * Data(Start + 8) * 256 + Data(Start + 9))
                    mdv.I0 = CInt(InitVal * Data(Start + 10) * 256 + Data(Start + 11))
                    mdv.Ubb = CInt(InitVal * Data(Start + 4) * 256 + Data(Start + 5))
                    mdv.Ibb = CInt(InitVal * Data(Start + 6) * 256 + Data(Start + 7))
                    ' The baud and port text come from the shared P_BTL and ComSettings, not from
                    ' the reply.
                    mdv.Btl = CStr(P_BTL)
                    mdv.ModSetting = ComSettings
                ElseIf dtNum = 19 Then
                    Dim Start As Integer = 3
                    mdv.DataType = CommandType.ReadTime
                    ' Each clock byte is the low byte of one register, turned back into two hex
                    ' digits. The odd offsets run from seconds at Start + 1 up to year at Start +
                    ' 13, mirroring SetTime.
                    mdv.Years = Right("00" & Hex(Data(Start + 13)), 2) '年
                    mdv.Months = Right("00" & Hex(Data(Start + 11)), 2) '月
                    mdv.Days = Right("00" & Hex(Data(Start + 9)), 2)  '日
                    mdv.Weeks = Right("00" & Hex(Data(Start + 7)), 2) '星期
                    mdv.Hours = Right("00" & Hex(Data(Start + 5)), 2) '时
                    mdv.Minutes = Right("00" & Hex(Data(Start + 3)), 2)  '分
                    mdv.Seconds = Right("00" & Hex(Data(Start + 1)), 2)   '秒
                ElseIf dtNum = 93 Then

                    Dim Start As Integer = 3
                    '获取电流电压相序
                    mdv.DataType = CommandType.ReadDcs
                    ' One timestamp is taken per reply, so every entry shares it. Each value is
                    ' stored as number, unit and time joined by commas.
                    mdv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                    ' Four bytes make an unsigned big-endian value that is divided by 10000: 00 03
                    ' 5B 60 is 220000, stored as "22.0000,V," plus the time.
                    res = Format(InitVal * ((InitVal * Data(Start) * 16777216) + (InitVal * Data(Start + 1) * 65536) + (InitVal * Data(Start + 2) * 256) + InitVal * Data(Start + 3)) / 10000, "0.0000")
                    res &= ",V," & mdv.GatherTime
                    hsh.Add("A相电压", res)

                    res = Format(InitVal * ((InitVal * Data(Start + 4) * 16777216) + (InitVal * Data(Start + 5) * 65536) + (InitVal * Data(Start + 6) * 256) + InitVal * Data(Start + 7)) / 10000, "0.0000")
                    res &= ",V," & mdv.GatherTime
                    hsh.Add("B相电压", res)

                    res = Format(InitVal * ((InitVal * Data(Start + 8) * 16777216) + (InitVal * Data(Start + 9) * 65536) + (InitVal * Data(Start + 10) * 256) + InitVal * Data(Start + 11)) / 10000, "0.0000")
                    res &= ",V," & mdv.GatherTime
                    hsh.Add("C相电压", res)

                    res = Format(InitVal * ((InitVal * Data(Start + 12) * 16777216) + (InitVal * Data(Start + 13) * 65536) + (InitVal * Data(Start + 14) * 256) + InitVal * Data(Start + 15)) / 10000, "0.0000")
                    res &= ",A," & mdv.GatherTime
                    hsh.Add("A相电流", res)

                    res = Format(InitVal * ((InitVal * Data(Start + 16) * 16777216) + (InitVal * Data(Start + 17) * 65536) + (InitVal * Data(Start + 18) * 256) + InitVal * Data(Start + 19)) / 10000, "0.0000")
                    res &= ",A," & mdv.GatherTime
                    hsh.Add("B相电流", res)

                    res = Format(InitVal * ((InitVal * Data(Start + 20) * 16777216) + (InitVal * Data(Start + 21) * 65536) + (InitVal * Data(Start + 22) * 256) + InitVal * Data(Start + 23)) / 10000, "0.0000")
                    res &= ",A," & mdv.GatherTime
                    hsh.Add("C相电流", res)

                    '总有功功率
                    res = Format(BMData4(InitVal * Data(Start + 24), InitVal * Data(Start + 25), InitVal * Data(Start + 26), InitVal * Data(Start + 27)) / 10000, "0.0000")
                    ' Unlike voltages and currents, the active and reactive powers are decoded by
                    ' BMData4 from their four bytes rather than by the plain sum, then divided by
                    ' 10000.
                    res &= ",kW," & mdv.GatherTime
                    hsh.Add("瞬时总有功功率", res)
                    res = Format(BMData4(InitVal * Data(Start + 28), InitVal * Data(Start + 29), InitVal * Data(Start + 30), InitVal * Data(Start + 31)) / 10000, "0.0000")
                    res &= ",kW," & mdv.GatherTime
                    hsh.Add("A相有功功率", res)
                    res = Format(BMData4(InitVal * Data(Start + 32), InitVal * Data(Start + 33), InitVal * Data(Start + 34), InitVal * Data(Start + 35)) / 10000, "0.0000")
                    res &= ",kW," & mdv.GatherTime
                    hsh.Add("B相有功功率", res)
                    res = Format(BMData4(InitVal * Data(Start + 36), InitVal * Data(Start + 37), InitVal * Data(Start + 38), InitVal * Data(Start + 39)) / 10000, "0.0000")
                    res &= ",kW," & mdv.GatherTime
                    hsh.Add("C相有功功率", res)

                    '总无功功率
                    res = Format(BMData4(InitVal * Data(Start + 40), InitVal * Data(Start + 41), InitVal * Data(Start + 42), InitVal * Data(Start + 43)) / 10000, "0.0000")
                    res &= ",kvar," & mdv.GatherTime
                    hsh.Add("瞬时总无功功率", res)
                    res = Format(BMData4(InitVal * Data(Start + 44), InitVal * Data(Start + 45), InitVal * Data(Start + 46), InitVal * Data(Start + 47)) / 10000, "0.0000")
                    res &= ",kvar," & mdv.GatherTime
                    hsh.Add("A相无功功率", res)
                    res = Format(BMData4(InitVal * Data(Start + 48), InitVal * Data(Start + 49), InitVal * Data(Start + 50), InitVal * Data(Start + 51)) / 10000, "0.0000")
                    res &= ",kvar," & mdv.GatherTime
                    hsh.Add("B相无功功率", res)
                    res = Format(BMData4(InitVal * Data(Start + 52), InitVal * Data(Start + 53), InitVal * Data(Start + 54), InitVal * Data(Start + 55)) / 10000, "0.0000")
                    res &= ",kvar," & mdv.GatherTime
                    hsh.Add("C相无功功率", res)

                    '总视在功率
                    res = Format(InitVal * (InitVal * Data(Start + 56) * 16777216 + InitVal * Data(Start + 57) * 65536 + InitVal * Data(Start + 58) * 256 + InitVal * Data(Start + 59)) / 10000, "0.0000")
                    res &= ",kVA," & mdv.GatherTime
                    hsh.Add("瞬时总视在功率", res)
                    res = Format(InitVal * (InitVal * Data(Start + 60) * 16777216 + InitVal * Data(Start + 61) * 65536 + InitVal * Data(Start + 62) * 256 + InitVal * Data(Start + 63)) / 10000, "0.0000")
                    res &= ",kVA," & mdv.GatherTime
                    hsh.Add("A相视在功率", res)
                    res = Format(InitVal * (InitVal * Data(Start + 64) * 16777216 + InitVal * Data(Start + 65) * 65536 + InitVal * Data(Start + 66) * 256 + InitVal * Data(Start + 67)) / 10000, "0.0000")
                    res &= ",kVA," & mdv.GatherTime
                    hsh.Add("B相视在功率", res)
                    res = Format(InitVal * (InitVal * Data(Start + 68) * 16777216 + InitVal * Data(Start + 69) * 65536 + InitVal * Data(Start + 70) * 256 + InitVal * Data(Start + 71)) / 10000, "0.0000")
                    res &= ",kVA," & mdv.GatherTime
                    hsh.Add("C相视在功率", res)

                    '总功率因数
                    res = Format((InitVal * BM(Data(Start + 72), Data(Start + 73))) / 10000, "#0.000")
                    res &= ",," & mdv.GatherTime
                    hsh.Add("总功率因数", res)

                    res = Format((InitVal * BM(Data(Start + 74), Data(Start + 75))) / 10000, "#0.000")
                    res &= ",," & mdv.GatherTime
                    hsh.Add("A相功率因数", res)

                    res = Format((InitVal * BM(Data(Start + 76), Data(Start + 77))) / 10000, "#0.000")
                    res &= ",," & mdv.GatherTime
                    hsh.Add("B相功率因数", res)

                    res = Format((InitVal * BM(Data(Start + 78), Data(Start + 79))) / 10000, "#0.000")
                    res &= ",," & mdv.GatherTime
                    hsh.Add("C相功率因数", res)

                    '相角
                    res = Format((InitVal * (InitVal * Data(Start + 80) * 256 + InitVal * Data(Start + 81))) / 10, "0.0")
                    res &= ",°," & mdv.GatherTime
                    hsh.Add("A相相角", res)

                    res = Format((InitVal * (InitVal * Data(Start + 82) * 256 + InitVal * Data(Start + 83))) / 10, "0.0")
                    res &= ",°," & mdv.GatherTime
                    hsh.Add("B相相角", res)

                    res = Format((InitVal * (InitVal * Data(Start + 84) * 256 + InitVal * Data(Start + 85))) / 10, "0.0")
                    res &= ",°," & mdv.GatherTime
                    hsh.Add("C相相角", res)

                    ' Frequency is in hundredths: 13 88 is 5000, shown as 50.000. Start + 87 is
                    ' Data(90), the last data byte before the CRC.
                    res = Format((InitVal * (InitVal * Data(Start + 86) * 256 + Data(Start + 87))) / 100, "#0.000")
                    res &= ",Hz," & mdv.GatherTime
                    hsh.Add("频率", res)
                    ' ValueHsh is replaced only in the 93- and 49-byte branches. Every other
                    ' result keeps the empty dictionary that ModuleValue creates.
                    mdv.ValueHsh = hsh
                ElseIf dtNum = 49 Then

                    Dim Start As Integer = 3
                    '获取电流电压相序
                    mdv.DataType = CommandType.ReadElec
                    mdv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                    Dim vi As Double
                    ' Eleven energy totals follow one another as 4-byte big-endian values in
                    ' hundredths: 00 00 30 39 is 12345, stored as "123.45".
                    vi = InitVal * Data(Start) * 16777216 + InitVal * Data(Start + 1) * 65536 + InitVal * Data(Start + 2) * 256 + InitVal * Data(Start + 3)
                    res = Format(InitVal * vi / 100, "#0.00")
                    ' vlist receives the bare number, with no unit or time, in the same order as
                    ' the dictionary entries. It becomes DNArr.
                    vlist.Add(res)
                    res &= ",kWh," & mdv.GatherTime
                    hsh.Add("组合有功总电能", res)

                    vi = InitVal * Data(Start + 4) * 16777216 + InitVal * Data(Start + 5) * 65536 + InitVal * Data(Start + 6) * 256 + InitVal * Data(Start + 7)
                    res = Format(InitVal * vi / 100, "#0.00")
                    vlist.Add(res)
                    res &= ",kWh," & mdv.GatherTime
                    hsh.Add("正向有功总电能", res)

                    vi = InitVal * Data(Start + 8) * 16777216 + InitVal * Data(Start + 9) * 65536 + InitVal * Data(Start + 10) * 256 + InitVal * Data(Start + 11)
                    res = Format(InitVal * vi / 100, "#0.00")
                    vlist.Add(res)
                    res &= ",kWh," & mdv.GatherTime
                    hsh.Add("反向有功总电能", res)

                    vi = InitVal * Data(Start + 12) * 16777216 + InitVal * Data(Start + 13) * 65536 + InitVal * Data(Start + 14) * 256 + InitVal * Data(Start + 15)
                    res = Format(InitVal * vi / 100, "#0.00")
                    vlist.Add(res)
                    res &= ",kvarh," & mdv.GatherTime
                    hsh.Add("正向无功总电能", res)

                    vi = InitVal * Data(Start + 16) * 16777216 + InitVal * Data(Start + 17) * 65536 + InitVal * Data(Start + 18) * 256 + InitVal * Data(Start + 19)
                    res = Format(InitVal * vi / 100, "#0.00")
                    vlist.Add(res)
                    res &= ",kvarh," & mdv.GatherTime
                    hsh.Add("反向无功总电能", res)

                    vi = InitVal * Data(Start + 20) * 16777216 + InitVal * Data(Start + 21) * 65536 + InitVal * Data(Start + 22) * 256 + InitVal * Data(Start + 23)
                    res = Format(InitVal * vi / 100, "#0.00")
                    vlist.Add(res)
                    res &= ",kWh," & mdv.GatherTime
                    hsh.Add("A相正向有功电能", res)

                    vi = InitVal * Data(Start + 24) * 16777216 + InitVal * Data(Start + 25) * 65536 + InitVal * Data(Start + 26) * 256 + InitVal * Data(Start + 27)
                    res = Format(InitVal * vi / 100, "#0.00")
                    vlist.Add(res)
                    res &= ",kWh," & mdv.GatherTime
                    hsh.Add("A相反向有功电能", res)

                    vi = InitVal * Data(Start + 28) * 16777216 + InitVal * Data(Start + 29) * 65536 + InitVal * Data(Start + 30) * 256 + InitVal * Data(Start + 31)
                    res = Format(InitVal * vi / 100, "#0.00")
                    vlist.Add(res)
                    res &= ",kWh," & mdv.GatherTime
                    hsh.Add("B相正向有功电能", res)

                    vi = InitVal * Data(Start + 32) * 16777216 + InitVal * Data(Start + 33) * 65536 + InitVal * Data(Start + 34) * 256 + InitVal * Data(Start + 35)
                    res = Format(InitVal * vi / 100, "#0.00")
                    vlist.Add(res)
                    res &= ",kWh," & mdv.GatherTime
                    hsh.Add("B相反向有功电能", res)

                    vi = InitVal * Data(Start + 36) * 16777216 + InitVal * Data(Start + 37) * 65536 + InitVal * Data(Start + 38) * 256 + InitVal * Data(Start + 39)
                    res = Format(InitVal * vi / 100, "#0.00")
                    vlist.Add(res)
                    res &= ",kWh," & mdv.GatherTime
                    hsh.Add("C相正向有功电能", res)

                    vi = InitVal * Data(Start + 40) * 16777216 + InitVal * Data(Start + 41) * 65536 + InitVal * Data(Start + 42) * 256 + InitVal * Data(Start + 43)
                    res = Format(InitVal * vi / 100, "#0.00")
                    vlist.Add(res)
                    res &= ",kWh," & mdv.GatherTime
                    hsh.Add("C相反向有功电能", res)

                    mdv.DNArr = vlist

                    mdv.ValueHsh = hsh
                ElseIf dtNum = 9 Then
                    '读取波特率
                    mdv.DataType = CommandType.ReadBtl
                    ' Data(4) is the low byte of the first register, where SetBTL puts the baud
                    ' code. An unknown code shows a message box and returns Nothing.
                    Dim DataHex As Byte = Data(4)
                    Select Case DataHex
                        Case 4
                            mdv.BtlIndex = 0
                        Case 8
                            mdv.BtlIndex = 1
                        Case 16
                            mdv.BtlIndex = 2
                        Case 32
                            mdv.BtlIndex = 3
                        Case 64
                            mdv.BtlIndex = 4
                        Case Else
                            MsgBox("响应波特率数据不对")
                            Return Nothing
                    End Select

                    ' Data(5), the high byte of the second register, holds the data-bit count. 8 -
                    ' 5 = 3 maps to index 0 and 5 maps to index 3, which undoes SetBTL's table.
                    If Data(5) >= 5 And Data(5) <= 8 Then
                        Select Case Data(5) - 5
                            Case 3
                                mdv.DataBitsIndex = 0
                            Case 2
                                mdv.DataBitsIndex = 1
                            Case 1
                                mdv.DataBitsIndex = 2
                            Case 0
                                mdv.DataBitsIndex = 3
                        End Select
                    Else
                        mdv.DataBitsIndex = 0
                        Return Nothing
                    End If
                    '校验和停止位

                    res = Right("00" & Hex(Data(6)), 2)
                    ' The high hex digit of Data(6) gives parity (1, 2 or 4 for indices 0 to 2)
                    ' and the low digit gives stop bits (1 or 2). &H21 gives parity index 1 and
                    ' stop index 0; any other digit shows a message and returns Nothing.
                    If Left(res, 1) = 1 Then
                        mdv.ParityIndex = 0
                    ElseIf Left(res, 1) = 2 Then
                        mdv.ParityIndex = 1
                    ElseIf Left(res, 1) = 4 Then
                        mdv.ParityIndex = 2
                    Else
                        MsgBox("校验位响应数据不对", , "系统提示")
                        Return Nothing
                    End If
                    If Right(res, 1) = 1 Then
                        mdv.StopBitsIndex = 0
                    ElseIf Right(res, 1) = 2 Then
                        mdv.StopBitsIndex = 1
                    Else
                        MsgBox("停止位响应数据不对", , "系统提示")
                        Return Nothing
                    End If
                End If

            ElseIf Data(1) = &H10 Then
                '设置
                Dim str2 As String = Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
                ' The echoed start register names the write. The cases match the registers used by
                ' SetAddr, SetBTL, SetTime, SetZXPwd, SetUI, SetMC, SetKG and ClearDN, and an
                ' unlisted register leaves DataType at 0.
                Select Case str2
                    Case "0007"
                        mdv.DataType = CommandType.SetAddr
                    Case "0064"
                        mdv.DataType = CommandType.SetBTL

                    Case "0000"
                        mdv.DataType = CommandType.SetTime
                    Case "000D"
                        mdv.DataType = CommandType.SetZXPwd
                    Case "0009"
                        mdv.DataType = CommandType.SetUIBB
                    Case "11E1"
                        mdv.DataType = CommandType.SetMClist
                    Case "A000"
                        mdv.DataType = CommandType.SetPKG
                    Case "11E0"
                        mdv.DataType = CommandType.setElec

                End Select
            Else
                Return Nothing
            End If
        Else
            Return Nothing
        End If

        ' Every accepted frame that reaches here returns a ModuleValue, even when its DataType was
        ' never set.
        Return mdv
    End Function

End Class
