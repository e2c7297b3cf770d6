Public Class EX8018
    ''' <summary>
    ''' Numbers are set explicitly and 4 is skipped. No member has 0, so a ModuleValue with DataType
    ''' 0 came from a reply DealData could not classify.
    ''' </summary>
    Public Enum CommandType
        SearchData = 1  '搜索
        ReadData = 2    '采集
        ReadElec = 3    '采集能耗
        setElec = 5     '设置能耗
        ReadAllPara = 6 '读取所有参数
        ReadAddrbtl = 7 '读取485地址波特率
        SetAddrBtl = 8  '设置485地址波特率
        ReadI = 9       '读取电流变
        SetI = 10       '设置电流变
        ReadGD = 11     '读取供电指示
        ReadCXFX = 12   '读取传输方向
        SetCXFX = 13    '设置传输方向
        ReadElecSX = 14 '读取三相电/市电/油机耗
        ReadElecSD = 15
        ReadElecYJ = 16
        ReadElecDX = 17 '读取单向电
        ReadJDQfun = 18 '读取继电器设置功能
        SetJDQfun = 19  '设置继电器设置功能
        ReadJDQ = 20    ' 读取继电器状态
        SetJDQ = 21     ' 强制分合继电器
        ReadKZZ = 22    '读取控制字
        SetKZZ = 23     '设置控制字
        ReadWarnData = 24 '读取参考值
        SetWarnData = 25 '设置参考值
        ReadKGL = 26    '读取开关量
        ReadAuto = 27   '自动上报
        ReadWarnInfo = 28 '读取报警信息
        ReadUbb = 29
        SetUbb = 30

    End Enum

    ''' <summary>
    ''' Carries settings into the Set builders and decoded values out of DealData. Array sizes
    ''' follow the frames: ElecSX, ElecSD and ElecYJ hold the 24 records of a 149-byte reply, and
    ''' Elec the six counters of a 47-byte reply. WarnData holds the 27 threshold registers, ElecDX
    ''' the 12 stored values of 18 slots, and AutoWarnData one 10-byte frame.
    ''' </summary>
    Public Class ModuleValue
        Public Length As Long               '数据包长度
        Public ModBtl As String ' //功能码
        Public ModSetting As String
        Public Addr As Integer          '设备地址
        Public U0 As Integer = 250        '额定电压
        Public Ubb As Integer = 1     '电压变比
        Public I0 As Integer = 5       '额定电流
        Public Ibb As Integer = 1     '电流变比
        Public ModType As String = ""         '模块型号
        Public Version As String = ""         '模块版本
        Public DataType As CommandType     '数据类型
        Public GatherTime As String           '采集时间
        Public ValueHsh As New Dictionary(Of String, String)  '模块值 前面是key后面是value
        Public ElecValueHsh As New Dictionary(Of String, String) '能耗信息
        '=======================
        Public BtlIndex As Integer     '波特率索引
        Public ParityIndex As Integer  '校验索引

        Public UpdateDataTime As Integer '数据采集时间
        Public BGlightTime As Integer    '背光时间
        Public SetDn(3) As Double          '有无互感器
        Public JXfs As Integer           '继续方式
        Public CXStr As String         '拆线方式
        '电流
        Public I01 As Integer
        Public Ibb1 As Integer
        Public I02 As Integer
        Public Ibb2 As Integer
        Public I03 As Integer
        Public Ibb3 As Integer
        Public I04 As Integer
        Public Ibb4 As Integer

        '功耗
        Public GDZS As Integer        '供电指示

        Public ElecSX(23) As String     '三相电消耗
        Public ElecSD(23) As String     '市电消耗
        Public ElecYJ(23) As String     '油机消耗
        Public Elec(5) As Double  '能耗

        '继电器设置
        Public McType As Boolean       '脉冲类型
        Public MCData As String      '脉宽
        Public XHorDK As Boolean       '闲合还是断开
        Public IsLock As Boolean       '锁定状态
        Public YsTime As String      '延时时间
        Public FwTime As String      '复位时间

        '继电器状态
        Public IsOn As Boolean      '是否闭合
        Public Ison1 As Boolean     '备份的是否闭合

        '控制字
        Public Kzzstr(2) As String      '控制字
        Public SCJG As Integer        '输出间隔
        Public SCCS As Integer        '输出次数

        '参考值
        Public WarnData(26) As Double '参考值
        Public KGLStr As String        '开关量

        ' 报警
        Public AutoWarnData(9) As Byte  '自动上报
        Public WarnInfo(5) As String  '报警信息
        Public WarnInfoRead(2) As String

        '===========
        Public ElecDX(11) As String '电能单向
    End Class

    ''' <summary>
    ''' Reads registers 0x0000 to 0x001F (32 registers) with function 0x03. The reply is 3 + 64 + 2
    ''' = 69 bytes, decoded as SearchData or ReadAllPara. Addr must be 0 to 255 because it is stored
    ''' in a Byte.
    ''' </summary>
    Public Function SearchSingleCmd(ByVal Addr As Integer) As Byte()
        Dim dataByte(5) As Byte
        Dim st, st1, getCRC_String As String
        Dim parmLong, getCRC_Long As Long

        dataByte(0) = Addr
        dataByte(1) = &H3
        dataByte(2) = &H0
        dataByte(3) = &H0
        dataByte(4) = &H0
        dataByte(5) = &H20

        ' LocalData.CRC covers every byte present in the array, so all header and data bytes must
        ' be set first and the array must not yet hold the two check slots.
        parmLong = LocalData.CRC(dataByte)

        ' Hex drops leading zeros, so the text is padded and cut to four digits. A CRC of &HA5
        ' becomes "00A5", giving bytes 0x00 and 0xA5. Only the low 16 bits are kept.
        getCRC_String = Right("0000" & Hex(parmLong), 4)


        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)

        Dim Crc1, Crc2 As Byte
        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ' ReDim Preserve keeps bytes 0 to 5 and adds two zeroed slots, which are filled with the
        ' check bytes below.
        ReDim Preserve dataByte(7)

        ' Check bytes go low byte first, so a CRC of &H1234 ends the frame with 34 12. Every
        ' builder below repeats this step, and DealData's auto-report frame uses the same order.
        dataByte(6) = Crc2
        dataByte(7) = Crc1

        Return dataByte
    End Function

    ''' <summary>
    ''' Reads one register at 0x0004, giving a 7-byte reply with the address in the high byte and
    ''' parity/baud in the low byte. DealData needs CommandName "读地址波特率" to decode it.
    ''' </summary>
    Public Function ReadAddrBtl(ByVal Addr As Integer) As Byte()
        Dim dataByte(5) As Byte
        Dim st, st1, getCRC_String As String
        Dim parmLong, getCRC_Long As Long

        dataByte(0) = Addr
        dataByte(1) = &H3
        dataByte(2) = &H0
        dataByte(3) = &H4
        dataByte(4) = &H0
        dataByte(5) = &H1

        parmLong = LocalData.CRC(dataByte)
        getCRC_String = Right("0000" & Hex(parmLong), 4)

        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)

        Dim Crc1, Crc2 As Byte
        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(7)

        dataByte(6) = Crc2
        dataByte(7) = Crc1

        Return dataByte

    End Function
    ''' <summary>
    ''' Function 0x10 writes one register (2 data bytes) at 0x0004, an 11-byte frame in all. The
    ''' frame is sent to Addr and carries Mv.Addr as the address to store.
    ''' </summary>
    Public Function SetAddrBtl(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim dataByte(8) As Byte
        Dim st, st1, getCRC_String As String
        Dim parmLong1, getCRC_Long As Long

        dataByte(0) = Addr
        dataByte(1) = &H10
        dataByte(2) = &H0
        dataByte(3) = &H4
        dataByte(4) = &H0
        dataByte(5) = &H1
        dataByte(6) = &H2
        ' The address goes in the high byte of register 4, where DealData reads it back as
        ' Data(3).
        dataByte(7) = Int(Mv.Addr)
        ' Parity in bits 7-6 and BtlIndex + 3 in the low digit, as DealData reads it back: parity 1
        ' with baud index 2 gives &H45.
        dataByte(8) = Mv.ParityIndex * 64 + Mv.BtlIndex + 3

        parmLong1 = LocalData.CRC(dataByte)
        getCRC_String = Right("0000" & Hex(parmLong1), 4)

        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)

        Dim Crc1, Crc2 As Byte
        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(10)

        dataByte(9) = Crc2
        dataByte(10) = Crc1

        Return dataByte

    End Function
    ''' <summary>
    ''' Reads one register at 0x0005, giving a 7-byte reply that DealData decodes under CommandName
    ''' "读电压变比".
    ''' </summary>
    Public Function ReadUBB(ByVal Addr As Integer) As Byte()
        Dim dataByte(5) As Byte
        Dim st, st1, getCRC_String As String
        Dim parmLong, getCRC_Long As Long
        dataByte(0) = Addr
        dataByte(1) = &H3
        dataByte(2) = &H0
        dataByte(3) = &H5
        dataByte(4) = &H0
        dataByte(5) = &H1

        parmLong = LocalData.CRC(dataByte)

        getCRC_String = Right("0000" & Hex(parmLong), 4)
        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)
        Dim Crc1, Crc2 As Byte
        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(7)

        dataByte(6) = Crc2
        dataByte(7) = Crc1
        Return dataByte
    End Function
    ''' <summary>
    ''' Writes Ubb as one big-endian 16-bit register at 0x0005.
    ''' </summary>
    Public Function SetUbb(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim dataByte(8) As Byte
        Dim st, st1, getCRC_String, Strdou As String
        Dim parmLong, getCRC_Long As Long
        Dim Crc1, Crc2 As Byte

        dataByte(0) = Addr
        dataByte(1) = &H10
        dataByte(2) = &H0
        dataByte(3) = &H5
        dataByte(4) = &H0
        dataByte(5) = &H1
        dataByte(6) = &H2
        ' The hex text is padded to four digits and cut from the right: 1 gives 00 01, while 70000
        ' (&H11170) keeps only "1170". Negative values send their low 16 bits in two's complement.
        Strdou = Right("0000" & Hex(mv.Ubb).Trim, 4)
        dataByte(7) = Val("&H" & Strdou.Substring(0, 2))
        dataByte(8) = Val("&H" & Strdou.Substring(2, 2))

        parmLong = LocalData.CRC(dataByte)

        getCRC_String = Right("0000" & Hex(parmLong), 4)
        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)
        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(10)

        dataByte(9) = Crc2
        dataByte(10) = Crc1
        Return dataByte
    End Function
    ''' <summary>
    ''' Reads one register at 0x001F. DealData keeps only its low byte as GDZS, under CommandName
    ''' "读供电指示".
    ''' </summary>
    Public Function ReadGDZS(ByVal Addr As Integer) As Byte()
        Dim dataByte(5) As Byte
        Dim st, st1, getCRC_String As String
        Dim parmLong, getCRC_Long As Long
        dataByte(0) = Addr
        dataByte(1) = &H3
        dataByte(2) = &H0
        dataByte(3) = &H1F
        dataByte(4) = &H0
        dataByte(5) = &H1

        parmLong = LocalData.CRC(dataByte)

        getCRC_String = Right("0000" & Hex(parmLong), 4)
        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)
        Dim Crc1, Crc2 As Byte
        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(7)

        dataByte(6) = Crc2
        dataByte(7) = Crc1
        Return dataByte
    End Function
    '==============================================================================================================================================传输方向
    Public Function SetCXFX(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        ' Writes 4 registers from 0x0007 (8 data bytes): UpdateDataTime, BGlightTime, JXfs in the
        ' low byte of the third register, and CXStr in the fourth.
        Dim dataByte(14) As Byte
        Dim st, st1, getCRC_String, strMCsj, strBgStr As String
        Dim parmLong, getCRC_Long As Long
        dataByte(0) = Addr
        dataByte(1) = &H10
        dataByte(2) = &H0
        dataByte(3) = &H7
        dataByte(4) = &H0
        dataByte(5) = &H4
        dataByte(6) = &H8

        strMCsj = Right("0000" & Hex(mv.UpdateDataTime).Trim, 4)
        strBgStr = Right("0000" & Hex(mv.BGlightTime).Trim, 4)
        dataByte(7) = Val("&H" & strMCsj.Substring(0, 2))
        dataByte(8) = Val("&H" & strMCsj.Substring(2, 2))
        dataByte(9) = Val("&H" & strBgStr.Substring(0, 2))
        dataByte(10) = Val("&H" & strBgStr.Substring(2, 2))
        ' The high byte of the JXfs register is always 0, so JXfs must be 0 to 255.
        dataByte(11) = 0
        dataByte(12) = mv.JXfs
        ' CXStr must be four hex digits, the form DealData produces, so "0102" gives 0x01 and
        ' 0x02.
        dataByte(13) = Val("&H" & Left(mv.CXStr, 2))
        dataByte(14) = Val("&H" & Right(mv.CXStr, 2))

        parmLong = LocalData.CRC(dataByte)

        getCRC_String = Right("0000" & Hex(parmLong), 4)
        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)
        Dim Crc1, Crc2 As Byte
        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(16)

        dataByte(15) = Crc2
        dataByte(16) = Crc1
        Return dataByte
    End Function
    ''' <summary>
    ''' Reads the same 4 registers, giving a 13-byte reply that DealData treats as ReadCXFX unless
    ''' CommandName is "读控制字".
    ''' </summary>
    Public Function ReadCXFX(ByVal Addr As Integer) As Byte()
        Dim dataByte(5) As Byte
        Dim st, st1, getCRC_String As String
        Dim parmLong, getCRC_Long As Long
        dataByte(0) = Addr
        dataByte(1) = &H3
        dataByte(2) = &H0
        dataByte(3) = &H7
        dataByte(4) = &H0
        dataByte(5) = &H4

        parmLong = LocalData.CRC(dataByte)

        getCRC_String = Right("0000" & Hex(parmLong), 4)
        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)
        Dim Crc1, Crc2 As Byte
        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(7)

        dataByte(6) = Crc2
        dataByte(7) = Crc1
        Return dataByte
    End Function
    '=============================================================================================================================================电流变
    Public Function ReadI(ByVal Addr As Integer) As Byte()
        ' Reads 8 registers from 0x000B: four pairs of rated current and ratio. The reply is 21
        ' bytes.
        Dim dataByte(5) As Byte
        Dim st, st1, getCRC_String As String
        Dim parmLong, getCRC_Long As Long
        dataByte(0) = Addr
        dataByte(1) = &H3
        dataByte(2) = &H0
        dataByte(3) = &HB
        dataByte(4) = &H0
        dataByte(5) = &H8

        parmLong = LocalData.CRC(dataByte)

        getCRC_String = Right("0000" & Hex(parmLong), 4)
        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)
        Dim Crc1, Crc2 As Byte
        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(7)

        dataByte(6) = Crc2
        dataByte(7) = Crc1
        Return dataByte
    End Function
    ''' <summary>
    ''' Function 0x10 writes the same 8 registers, 16 (0x10) data bytes, a 25-byte frame in all.
    ''' </summary>
    Public Function SetI(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim dataByte(22) As Byte
        Dim st, st1, getCRC_String, strI As String
        Dim parmLong, getCRC_Long As Long

        dataByte(0) = Addr
        dataByte(1) = &H10
        dataByte(2) = &H0
        dataByte(3) = &HB
        dataByte(4) = &H0
        dataByte(5) = &H8
        dataByte(6) = &H10

        ' Rated currents go out in tenths and DealData divides by 10, so I01 = 5 is sent as 50,
        ' i.e. 00 32. Ratios are sent unscaled. A current above 6553 keeps only the low 16 bits of
        ' its tenths.
        strI = Right("0000" & Hex(mv.I01 * 10).Trim, 4)
        dataByte(7) = Val("&H" & strI.Substring(0, 2))
        dataByte(8) = Val("&H" & strI.Substring(2, 2))
        strI = Right("0000" & Hex(mv.Ibb1).Trim, 4)
        dataByte(9) = Val("&H" & strI.Substring(0, 2))
        dataByte(10) = Val("&H" & strI.Substring(2, 2))

        strI = Right("0000" & Hex(mv.I02 * 10).Trim, 4)
        dataByte(11) = Val("&H" & strI.Substring(0, 2))
        dataByte(12) = Val("&H" & strI.Substring(2, 2))
        strI = Right("0000" & Hex(mv.Ibb2).Trim, 4)
        dataByte(13) = Val("&H" & strI.Substring(0, 2))
        dataByte(14) = Val("&H" & strI.Substring(2, 2))


        strI = Right("0000" & Hex(mv.I03 * 10).Trim, 4)
        dataByte(15) = Val("&H" & strI.Substring(0, 2))
        dataByte(16) = Val("&H" & strI.Substring(2, 2))
        strI = Right("0000" & Hex(mv.Ibb3).Trim, 4)
        dataByte(17) = Val("&H" & strI.Substring(0, 2))
        dataByte(18) = Val("&H" & strI.Substring(2, 2))

        strI = Right("0000" & Hex(mv.I04 * 10).Trim, 4)
        dataByte(19) = Val("&H" & strI.Substring(0, 2))
        dataByte(20) = Val("&H" & strI.Substring(2, 2))
        strI = Right("0000" & Hex(mv.Ibb4).Trim, 4)
        dataByte(21) = Val("&H" & strI.Substring(0, 2))
        dataByte(22) = Val("&H" & strI.Substring(2, 2))

        parmLong = LocalData.CRC(dataByte)

        getCRC_String = Right("0000" & Hex(parmLong), 4)
        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)

        Dim Crc1, Crc2 As Byte
        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(24)

        dataByte(23) = Crc2
        dataByte(24) = Crc1
        Return dataByte
    End Function
    '============================================================================================================================================读数据
    Public Function ReadData(ByVal Addr As Integer, ByVal Index As Integer) As Byte()
        ' Reads 47 registers of one measurement block, giving a 99-byte reply.
        Dim dataByte(5) As Byte
        Dim st, st1, getCRC_String As String
        Dim parmLong, getCRC_Long As Long
        Dim Crc1, Crc2 As Byte
        Dim BeginAddrStr As String = ""
        dataByte(0) = Addr
        dataByte(1) = &H3
        ' Blocks sit 0x30 registers apart from 0x20: Index 0 starts at 0x0020, 1 at 0x0050 and 2
        ' at 0x0080. The "&H.." text is converted to Byte on assignment.
        BeginAddrStr = Right("0000" & Hex(&H20 + &H30 * Index), 4)
        dataByte(2) = "&H" & Left(BeginAddrStr, 2)
        dataByte(3) = "&H" & Right(BeginAddrStr, 2)
        dataByte(4) = &H0
        dataByte(5) = 47
        parmLong = LocalData.CRC(dataByte)

        getCRC_String = Right("0000" & Hex(parmLong), 4)
        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)

        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(7)

        dataByte(6) = Crc2
        dataByte(7) = Crc1
        Return dataByte
    End Function
    '=============================================================================================================================================
    '读单项耗电
    Public Function ReadElecOther(ByVal Addr As Integer, ByVal Index As Integer, ByVal Dntype As Integer) As Byte()
        ' Reads 72 registers, 24 records of 3 registers each. The 149-byte reply goes into ElecSX,
        ' ElecSD or ElecYJ according to CommandName.
        Dim dataByte(5) As Byte
        Dim st, st1, getCRC_String As String
        Dim parmLong, getCRC_Long As Long
        Dim Crc1, Crc2 As Byte
        Dim BeginAddrStr As String = ""
        dataByte(0) = Addr
        dataByte(1) = &H3
        dataByte(2) = 3 + Index
        ' Only the low byte of 80 * Dntype is kept: 1 gives 0x50, 3 gives 0xF0, and 4 gives 0x140,
        ' cut to 0x40. The high byte is 3 + Index, so Index 0 with Dntype 1 starts at 0x0350.
        BeginAddrStr = Right("0000" & Hex(0 + 80 * Dntype), 4)
        dataByte(3) = "&H" & Right(BeginAddrStr, 2)
        dataByte(4) = &H0
        dataByte(5) = &H48
        parmLong = LocalData.CRC(dataByte)

        getCRC_String = Right("0000" & Hex(parmLong), 4)
        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)

        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(7)

        dataByte(6) = Crc2
        dataByte(7) = Crc1
        Return dataByte
    End Function
    '读单项电量
    Public Function ReadElecDX(ByVal Addr As Integer, ByVal Index As Integer, ByVal Dntype As Integer) As Byte()
        ' Reads 54 registers, 18 six-byte counters, giving a 113-byte reply. The start register
        ' low byte is 80 * Dntype + 18, i.e. 18, 98 or 178. Dntype 3 or more overflows the Byte.
        Dim dataByte(5) As Byte
        Dim st, st1, getCRC_String As String
        Dim parmLong, getCRC_Long As Long
        dataByte(0) = Addr
        dataByte(1) = &H3
        dataByte(2) = 3 + Index
        dataByte(3) = 80 * Dntype + 18
        dataByte(4) = &H0
        dataByte(5) = &H36

        parmLong = LocalData.CRC(dataByte)

        getCRC_String = Right("0000" & Hex(parmLong), 4)
        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)
        Dim Crc1, Crc2 As Byte
        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(7)

        dataByte(6) = Crc2
        dataByte(7) = Crc1
        Return dataByte
    End Function
    ''' <summary>
    ''' 读耗电
    ''' </summary>
    ''' <param name="Index">1:市电 2:油机 3:三相电</param>
    Public Function ReadElec(ByVal Addr As Integer, ByVal Index As Integer) As Byte()
        ' Reads 21 registers, giving a 47-byte reply.
        Dim dataByte(5) As Byte
        Dim st, st1, getCRC_String As String
        Dim parmLong, getCRC_Long As Long
        Dim Crc1, Crc2 As Byte
        Dim BeginAddrStr As String = ""
        dataByte(0) = Addr
        dataByte(1) = &H3
        dataByte(2) = &H0
        ' The low byte is 57 + 48 * Index: 57, 105, 153, 201 or 249 for Index 0 to 4. Index 5 or
        ' more overflows the Byte.
        dataByte(3) = 57 + 48 * Index
        dataByte(4) = &H0
        dataByte(5) = &H15

        parmLong = LocalData.CRC(dataByte)

        getCRC_String = Right("0000" & Hex(parmLong), 4)
        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)

        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(7)

        dataByte(6) = Crc2
        dataByte(7) = Crc1
        Return dataByte
    End Function
    ''' <summary>
    ''' 设置耗电
    ''' </summary>
    ''' <param name="dntype">0:电表 1:单相</param>
    Public Function SetElec(ByVal Addr As Integer, ByVal mv As ModuleValue, ByVal index As Integer, ByVal dntype As Integer) As Byte()
        ' Function 0xF4 uses the same header shape as a register write. The start register has 3 +
        ' index as high byte and 80 * dntype + 18 as low byte, followed by 54 registers and 108
        ' data bytes, i.e. 18 counters of 6 bytes. The 115-byte body plus CRC makes 117 bytes.
        ' dntype 3 or more pushes the low byte past 255 and the Byte assignment overflows.
        Dim dataByte(114) As Byte
        Dim st, st1, getCRC_String, Strdou As String
        Dim parmLong, getCRC_Long As Long

        dataByte(0) = Addr
        dataByte(1) = &HF4
        dataByte(2) = 3 + index

        dataByte(3) = 80 * dntype + 18
        dataByte(4) = &H0
        dataByte(5) = &H36
        dataByte(6) = &H6C

        ' Each counter goes out as 6 bytes: a 32-bit count of tenths, then a 16-bit word for the
        ' remaining decimals in units of 0.0001. For "123.456", 123.4 * 10 = 1234 gives 00 00 04
        ' D2, and "0.0" & "56" = 0.056 * 10000 = 560 gives 02 30. DealData rebuilds 1234 / 10 +
        ' 560 / 10000 = 123.456.
        Dim tmpDou As Double = mv.ElecDX(0)
        Dim tmpStr As String = tmpDou
        ' The split reads digits from the text form of the Double, so it expects "." as the
        ' decimal separator in the current culture. Without a "." the value takes the whole-number
        ' branch and the low word is 0.
        If tmpStr.Contains(".") Then
            Dim tArry() As String = tmpStr.Split(".")
            If tArry.Length > 0 Then
                tmpDou = tArry(0) & "." & Left(tArry(1), 1)
                Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
                dataByte(7) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(8) = Val("&h" & Mid(Strdou, 3, 2))
                dataByte(9) = Val("&h" & Mid(Strdou, 5, 2))
                dataByte(10) = Val("&h" & Mid(Strdou, 7, 2))
                ' Mid drops the tenths digit already sent in the high part. With a single decimal
                ' digit this gives "0.0", so the low word is 0.
                tmpStr = "0.0" & Mid(tArry(1), 2, tArry(1).Length - 1)
                tmpDou = tmpStr * 10000
                Strdou = Right("0000" & Hex(tmpDou), 4)
                dataByte(11) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(12) = Val("&h" & Mid(Strdou, 3, 2))

            End If
        Else
            ' Whole numbers still go out as tenths: 50 gives 500, sent as 00 00 01 F4. Right keeps
            ' only the low 32 bits of the hex text.
            Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
            dataByte(7) = Val("&h" & Mid(Strdou, 1, 2))
            dataByte(8) = Val("&h" & Mid(Strdou, 3, 2))
            dataByte(9) = Val("&h" & Mid(Strdou, 5, 2))
            dataByte(10) = Val("&h" & Mid(Strdou, 7, 2))

            dataByte(11) = &H0
            dataByte(12) = &H0
        End If

        '正有
        tmpDou = mv.ElecDX(1)
        tmpStr = tmpDou

        If tmpStr.Contains(".") Then
            Dim tArry() As String = tmpStr.Split(".")
            If tArry.Length > 0 Then
                tmpDou = tArry(0) & "." & Left(tArry(1), 1)
                Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
                dataByte(13) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(14) = Val("&h" & Mid(Strdou, 3, 2))
                dataByte(15) = Val("&h" & Mid(Strdou, 5, 2))
                dataByte(16) = Val("&h" & Mid(Strdou, 7, 2))
                tmpStr = "0.0" & Mid(tArry(1), 2, tArry(1).Length - 1)
                tmpDou = tmpStr * 10000
                Strdou = Right("0000" & Hex(tmpDou), 4)
                dataByte(17) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(18) = Val("&h" & Mid(Strdou, 3, 2))
            End If
        Else
            Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
            dataByte(13) = Val("&h" & Mid(Strdou, 1, 2))
            dataByte(14) = Val("&h" & Mid(Strdou, 3, 2))
            dataByte(15) = Val("&h" & Mid(Strdou, 5, 2))
            dataByte(16) = Val("&h" & Mid(Strdou, 7, 2))
            dataByte(17) = &H0
            dataByte(18) = &H0
        End If

        '正有尖
        tmpDou = CDbl(mv.ElecDX(0)) + CDbl(mv.ElecDX(1))
        tmpStr = tmpDou
        If tmpStr.Contains(".") Then
            Dim tArry() As String = tmpStr.Split(".")
            If tArry.Length > 0 Then
                tmpDou = tArry(0) & "." & Left(tArry(1), 1)
                Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
                dataByte(19) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(20) = Val("&h" & Mid(Strdou, 3, 2))
                dataByte(21) = Val("&h" & Mid(Strdou, 5, 2))
                dataByte(22) = Val("&h" & Mid(Strdou, 7, 2))
                tmpStr = "0.0" & Mid(tArry(1), 2, tArry(1).Length - 1)
                tmpDou = tmpStr * 10000
                Strdou = Right("0000" & Hex(tmpDou), 4)
                dataByte(23) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(24) = Val("&h" & Mid(Strdou, 3, 2))
            End If
        Else
            Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
            dataByte(19) = Val("&h" & Mid(Strdou, 1, 2))
            dataByte(20) = Val("&h" & Mid(Strdou, 3, 2))
            dataByte(21) = Val("&h" & Mid(Strdou, 5, 2))
            dataByte(22) = Val("&h" & Mid(Strdou, 7, 2))
            dataByte(23) = &H0
            dataByte(24) = &H0
        End If

        '正无尖
        tmpDou = mv.ElecDX(2)
        tmpStr = tmpDou
        If tmpStr.Contains(".") Then
            Dim tArry() As String = tmpStr.Split(".")
            If tArry.Length > 0 Then
                tmpDou = tArry(0) & "." & Left(tArry(1), 1)
                Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
                dataByte(25) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(26) = Val("&h" & Mid(Strdou, 3, 2))
                dataByte(27) = Val("&h" & Mid(Strdou, 5, 2))
                dataByte(28) = Val("&h" & Mid(Strdou, 7, 2))
                tmpStr = "0.0" & Mid(tArry(1), 2, tArry(1).Length - 1)
                tmpDou = tmpStr * 10000
                Strdou = Right("0000" & Hex(tmpDou), 4)
                dataByte(29) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(30) = Val("&h" & Mid(Strdou, 3, 2))
            End If
        Else
            Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
            dataByte(25) = Val("&h" & Mid(Strdou, 1, 2))
            dataByte(26) = Val("&h" & Mid(Strdou, 3, 2))
            dataByte(27) = Val("&h" & Mid(Strdou, 5, 2))
            dataByte(28) = Val("&h" & Mid(Strdou, 7, 2))
            dataByte(29) = &H0
            dataByte(30) = &H0
        End If

        '正有谷
        tmpDou = mv.ElecDX(3)
        tmpStr = tmpDou
        If tmpStr.Contains(".") Then
            Dim tArry() As String = tmpStr.Split(".")
            If tArry.Length > 0 Then
                tmpDou = tArry(0) & "." & Left(tArry(1), 1)
                Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
                dataByte(31) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(32) = Val("&h" & Mid(Strdou, 3, 2))
                dataByte(33) = Val("&h" & Mid(Strdou, 5, 2))
                dataByte(34) = Val("&h" & Mid(Strdou, 7, 2))
                tmpStr = "0.0" & Mid(tArry(1), 2, tArry(1).Length - 1)
                tmpDou = tmpStr * 10000
                Strdou = Right("0000" & Hex(tmpDou), 4)
                dataByte(35) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(36) = Val("&h" & Mid(Strdou, 3, 2))
            End If
        Else
            Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
            dataByte(31) = Val("&h" & Mid(Strdou, 1, 2))
            dataByte(32) = Val("&h" & Mid(Strdou, 3, 2))
            dataByte(33) = Val("&h" & Mid(Strdou, 5, 2))
            dataByte(34) = Val("&h" & Mid(Strdou, 7, 2))
            dataByte(35) = &H0
            dataByte(36) = &H0
        End If

        '正有无尖
        tmpDou = CDbl(mv.ElecDX(2)) + CDbl(mv.ElecDX(3))
        tmpStr = tmpDou
        If tmpStr.Contains(".") Then
            Dim tArry() As String = tmpStr.Split(".")
            If tArry.Length > 0 Then
                tmpDou = tArry(0) & "." & Left(tArry(1), 1)
                Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
                dataByte(37) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(38) = Val("&h" & Mid(Strdou, 3, 2))
                dataByte(39) = Val("&h" & Mid(Strdou, 5, 2))
                dataByte(40) = Val("&h" & Mid(Strdou, 7, 2))
                tmpStr = "0.0" & Mid(tArry(1), 2, tArry(1).Length - 1)
                tmpDou = tmpStr * 10000
                Strdou = Right("0000" & Hex(tmpDou), 4)
                dataByte(41) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(42) = Val("&h" & Mid(Strdou, 3, 2))
            End If
        Else
            Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
            dataByte(37) = Val("&h" & Mid(Strdou, 1, 2))
            dataByte(38) = Val("&h" & Mid(Strdou, 3, 2))
            dataByte(39) = Val("&h" & Mid(Strdou, 5, 2))
            dataByte(40) = Val("&h" & Mid(Strdou, 7, 2))
            dataByte(41) = &H0
            dataByte(42) = &H0
        End If

        '负有
        tmpDou = mv.ElecDX(4)
        tmpStr = tmpDou
        If tmpStr.Contains(".") Then
            Dim tArry() As String = tmpStr.Split(".")
            If tArry.Length > 0 Then
                tmpDou = tArry(0) & "." & Left(tArry(1), 1)
                Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
                dataByte(43) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(44) = Val("&h" & Mid(Strdou, 3, 2))
                dataByte(45) = Val("&h" & Mid(Strdou, 5, 2))
                dataByte(46) = Val("&h" & Mid(Strdou, 7, 2))
                tmpStr = "0.0" & Mid(tArry(1), 2, tArry(1).Length - 1)
                tmpDou = tmpStr * 10000
                Strdou = Right("0000" & Hex(tmpDou), 4)
                dataByte(47) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(48) = Val("&h" & Mid(Strdou, 3, 2))
            End If
        Else
            Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
            dataByte(43) = Val("&h" & Mid(Strdou, 1, 2))
            dataByte(44) = Val("&h" & Mid(Strdou, 3, 2))
            dataByte(45) = Val("&h" & Mid(Strdou, 5, 2))
            dataByte(46) = Val("&h" & Mid(Strdou, 7, 2))
            dataByte(47) = &H0
            dataByte(48) = &H0
        End If

        '负有尖
        tmpDou = mv.ElecDX(5)
        tmpStr = tmpDou
        If tmpStr.Contains(".") Then
            Dim tArry() As String = tmpStr.Split(".")
            If tArry.Length > 0 Then
                tmpDou = tArry(0) & "." & Left(tArry(1), 1)
                Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
                dataByte(49) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(50) = Val("&h" & Mid(Strdou, 3, 2))
                dataByte(51) = Val("&h" & Mid(Strdou, 5, 2))
                dataByte(52) = Val("&h" & Mid(Strdou, 7, 2))
                tmpStr = "0.0" & Mid(tArry(1), 2, tArry(1).Length - 1)
                tmpDou = tmpStr * 10000
                Strdou = Right("0000" & Hex(tmpDou), 4)
                dataByte(53) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(54) = Val("&h" & Mid(Strdou, 3, 2))
            End If
        Else
            Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
            dataByte(49) = Val("&h" & Mid(Strdou, 1, 2))
            dataByte(50) = Val("&h" & Mid(Strdou, 3, 2))
            dataByte(51) = Val("&h" & Mid(Strdou, 5, 2))
            dataByte(52) = Val("&h" & Mid(Strdou, 7, 2))
            dataByte(53) = &H0
            dataByte(54) = &H0
        End If

        '负有无尖
        tmpDou = CDbl(mv.ElecDX(4)) + CDbl(mv.ElecDX(5))
        tmpStr = tmpDou
        If tmpStr.Contains(".") Then
            Dim tArry() As String = tmpStr.Split(".")
            If tArry.Length > 0 Then
                tmpDou = tArry(0) & "." & Left(tArry(1), 1)
                Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
                dataByte(55) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(56) = Val("&h" & Mid(Strdou, 3, 2))
                dataByte(57) = Val("&h" & Mid(Strdou, 5, 2))
                dataByte(58) = Val("&h" & Mid(Strdou, 7, 2))
                tmpStr = "0.0" & Mid(tArry(1), 2, tArry(1).Length - 1)
                tmpDou = tmpStr * 10000
                Strdou = Right("0000" & Hex(tmpDou), 4)
                dataByte(59) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(60) = Val("&h" & Mid(Strdou, 3, 2))
            End If
        Else
            Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
            dataByte(55) = Val("&h" & Mid(Strdou, 1, 2))
            dataByte(56) = Val("&h" & Mid(Strdou, 3, 2))
            dataByte(57) = Val("&h" & Mid(Strdou, 5, 2))
            dataByte(58) = Val("&h" & Mid(Strdou, 7, 2))
            dataByte(59) = &H0
            dataByte(60) = &H0
        End If

        '负无
        tmpDou = mv.ElecDX(6)
        tmpStr = tmpDou
        If tmpStr.Contains(".") Then
            Dim tArry() As String = tmpStr.Split(".")
            If tArry.Length > 0 Then
                tmpDou = tArry(0) & "." & Left(tArry(1), 1)
                Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
                dataByte(61) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(62) = Val("&h" & Mid(Strdou, 3, 2))
                dataByte(63) = Val("&h" & Mid(Strdou, 5, 2))
                dataByte(64) = Val("&h" & Mid(Strdou, 7, 2))
                tmpStr = "0.0" & Mid(tArry(1), 2, tArry(1).Length - 1)
                tmpDou = tmpStr * 10000
                Strdou = Right("0000" & Hex(tmpDou), 4)
                dataByte(65) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(66) = Val("&h" & Mid(Strdou, 3, 2))
            End If
        Else
            Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
            dataByte(61) = Val("&h" & Mid(Strdou, 1, 2))
            dataByte(62) = Val("&h" & Mid(Strdou, 3, 2))
            dataByte(63) = Val("&h" & Mid(Strdou, 5, 2))
            dataByte(64) = Val("&h" & Mid(Strdou, 7, 2))
            dataByte(65) = &H0
            dataByte(66) = &H0
        End If

        '负无尖
        tmpDou = mv.ElecDX(7)
        tmpStr = tmpDou
        If tmpStr.Contains(".") Then
            Dim tArry() As String = tmpStr.Split(".")
            If tArry.Length > 0 Then
                tmpDou = tArry(0) & "." & Left(tArry(1), 1)
                Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
                dataByte(67) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(68) = Val("&h" & Mid(Strdou, 3, 2))
                dataByte(69) = Val("&h" & Mid(Strdou, 5, 2))
                dataByte(70) = Val("&h" & Mid(Strdou, 7, 2))
                tmpStr = "0.0" & Mid(tArry(1), 2, tArry(1).Length - 1)
                tmpDou = tmpStr * 10000
                Strdou = Right("0000" & Hex(tmpDou), 4)
                dataByte(71) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(72) = Val("&h" & Mid(Strdou, 3, 2))
            End If
        Else
            Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
            dataByte(67) = Val("&h" & Mid(Strdou, 1, 2))
            dataByte(68) = Val("&h" & Mid(Strdou, 3, 2))
            dataByte(69) = Val("&h" & Mid(Strdou, 5, 2))
            dataByte(70) = Val("&h" & Mid(Strdou, 7, 2))
            dataByte(71) = &H0
            dataByte(72) = &H0
        End If

        '负无谷
        tmpDou = CDbl(mv.ElecDX(6)) + CDbl(mv.ElecDX(7))
        tmpStr = tmpDou
        If tmpStr.Contains(".") Then
            Dim tArry() As String = tmpStr.Split(".")
            If tArry.Length > 0 Then
                tmpDou = tArry(0) & "." & Left(tArry(1), 1)
                Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
                dataByte(73) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(74) = Val("&h" & Mid(Strdou, 3, 2))
                dataByte(75) = Val("&h" & Mid(Strdou, 5, 2))
                dataByte(76) = Val("&h" & Mid(Strdou, 7, 2))
                tmpStr = "0.0" & Mid(tArry(1), 2, tArry(1).Length - 1)
                tmpDou = tmpStr * 10000
                Strdou = Right("0000" & Hex(tmpDou), 4)
                dataByte(77) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(78) = Val("&h" & Mid(Strdou, 3, 2))
            End If
        Else
            Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
            dataByte(73) = Val("&h" & Mid(Strdou, 1, 2))
            dataByte(74) = Val("&h" & Mid(Strdou, 3, 2))
            dataByte(75) = Val("&h" & Mid(Strdou, 5, 2))
            dataByte(76) = Val("&h" & Mid(Strdou, 7, 2))
            dataByte(77) = &H0
            dataByte(78) = &H0
        End If

        '正无
        tmpDou = mv.ElecDX(8)
        tmpStr = tmpDou
        If tmpStr.Contains(".") Then
            Dim tArry() As String = tmpStr.Split(".")
            If tArry.Length > 0 Then
                tmpDou = tArry(0) & "." & Left(tArry(1), 1)
                Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
                dataByte(79) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(80) = Val("&h" & Mid(Strdou, 3, 2))
                dataByte(81) = Val("&h" & Mid(Strdou, 5, 2))
                dataByte(82) = Val("&h" & Mid(Strdou, 7, 2))
                tmpStr = "0.0" & Mid(tArry(1), 2, tArry(1).Length - 1)
                tmpDou = tmpStr * 10000
                Strdou = Right("0000" & Hex(tmpDou), 4)
                dataByte(83) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(84) = Val("&h" & Mid(Strdou, 3, 2))
            End If
        Else
            Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
            dataByte(79) = Val("&h" & Mid(Strdou, 1, 2))
            dataByte(80) = Val("&h" & Mid(Strdou, 3, 2))
            dataByte(81) = Val("&h" & Mid(Strdou, 5, 2))
            dataByte(82) = Val("&h" & Mid(Strdou, 7, 2))
            dataByte(83) = &H0
            dataByte(84) = &H0
        End If

        '正无尖
        tmpDou = mv.ElecDX(9)
        tmpStr = tmpDou
        If tmpStr.Contains(".") Then
            Dim tArry() As String = tmpStr.Split(".")
            If tArry.Length > 0 Then
                tmpDou = tArry(0) & "." & Left(tArry(1), 1)
                Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
                dataByte(85) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(86) = Val("&h" & Mid(Strdou, 3, 2))
                dataByte(87) = Val("&h" & Mid(Strdou, 5, 2))
                dataByte(88) = Val("&h" & Mid(Strdou, 7, 2))
                tmpStr = "0.0" & Mid(tArry(1), 2, tArry(1).Length - 1)
                tmpDou = tmpStr * 10000
                Strdou = Right("0000" & Hex(tmpDou), 4)
                dataByte(89) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(90) = Val("&h" & Mid(Strdou, 3, 2))
            End If
        Else
            Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
            dataByte(85) = Val("&h" & Mid(Strdou, 1, 2))
            dataByte(86) = Val("&h" & Mid(Strdou, 3, 2))
            dataByte(87) = Val("&h" & Mid(Strdou, 5, 2))
            dataByte(88) = Val("&h" & Mid(Strdou, 7, 2))
            dataByte(89) = &H0
            dataByte(90) = &H0
        End If


        '正无谷
        tmpDou = CDbl(mv.ElecDX(8)) + CDbl(mv.ElecDX(9))
        tmpStr = tmpDou
        If tmpStr.Contains(".") Then
            Dim tArry() As String = tmpStr.Split(".")
            If tArry.Length > 0 Then
                tmpDou = tArry(0) & "." & Left(tArry(1), 1)
                Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
                dataByte(91) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(92) = Val("&h" & Mid(Strdou, 3, 2))
                dataByte(93) = Val("&h" & Mid(Strdou, 5, 2))
                dataByte(94) = Val("&h" & Mid(Strdou, 7, 2))
                tmpStr = "0.0" & Mid(tArry(1), 2, tArry(1).Length - 1)
                tmpDou = tmpStr * 10000
                Strdou = Right("0000" & Hex(tmpDou), 4)
                dataByte(95) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(96) = Val("&h" & Mid(Strdou, 3, 2))
            End If
        Else
            Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
            dataByte(91) = Val("&h" & Mid(Strdou, 1, 2))
            dataByte(92) = Val("&h" & Mid(Strdou, 3, 2))
            dataByte(93) = Val("&h" & Mid(Strdou, 5, 2))
            dataByte(94) = Val("&h" & Mid(Strdou, 7, 2))
            dataByte(95) = &H0
            dataByte(96) = &H0
        End If

        '负无
        tmpDou = mv.ElecDX(10)
        tmpStr = tmpDou
        If tmpStr.Contains(".") Then
            Dim tArry() As String = tmpStr.Split(".")
            If tArry.Length > 0 Then
                tmpDou = tArry(0) & "." & Left(tArry(1), 1)
                Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
                dataByte(97) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(98) = Val("&h" & Mid(Strdou, 3, 2))
                dataByte(99) = Val("&h" & Mid(Strdou, 5, 2))
                dataByte(100) = Val("&h" & Mid(Strdou, 7, 2))
                tmpStr = "0.0" & Mid(tArry(1), 2, tArry(1).Length - 1)
                tmpDou = tmpStr * 10000
                Strdou = Right("0000" & Hex(tmpDou), 4)
                dataByte(101) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(102) = Val("&h" & Mid(Strdou, 3, 2))
            End If
        Else
            Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
            dataByte(97) = Val("&h" & Mid(Strdou, 1, 2))
            dataByte(98) = Val("&h" & Mid(Strdou, 3, 2))
            dataByte(99) = Val("&h" & Mid(Strdou, 5, 2))
            dataByte(100) = Val("&h" & Mid(Strdou, 7, 2))
            dataByte(101) = &H0
            dataByte(102) = &H0
        End If

        '负无尖
        tmpDou = mv.ElecDX(11)
        tmpStr = tmpDou
        If tmpStr.Contains(".") Then
            Dim tArry() As String = tmpStr.Split(".")
            If tArry.Length > 0 Then
                tmpDou = tArry(0) & "." & Left(tArry(1), 1)
                Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
                dataByte(103) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(104) = Val("&h" & Mid(Strdou, 3, 2))
                dataByte(105) = Val("&h" & Mid(Strdou, 5, 2))
                dataByte(106) = Val("&h" & Mid(Strdou, 7, 2))
                tmpStr = "0.0" & Mid(tArry(1), 2, tArry(1).Length - 1)
                tmpDou = tmpStr * 10000
                Strdou = Right("0000" & Hex(tmpDou), 4)
                dataByte(107) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(108) = Val("&h" & Mid(Strdou, 3, 2))
            End If
        Else
            Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
            dataByte(103) = Val("&h" & Mid(Strdou, 1, 2))
            dataByte(104) = Val("&h" & Mid(Strdou, 3, 2))
            dataByte(105) = Val("&h" & Mid(Strdou, 5, 2))
            dataByte(106) = Val("&h" & Mid(Strdou, 7, 2))
            dataByte(107) = &H0
            dataByte(108) = &H0
        End If

        '负无谷
        tmpDou = CDbl(mv.ElecDX(10)) + CDbl(mv.ElecDX(11))
        tmpStr = tmpDou
        If tmpStr.Contains(".") Then
            Dim tArry() As String = tmpStr.Split(".")
            If tArry.Length > 0 Then
                tmpDou = tArry(0) & "." & Left(tArry(1), 1)
                Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
                dataByte(109) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(110) = Val("&h" & Mid(Strdou, 3, 2))
                dataByte(111) = Val("&h" & Mid(Strdou, 5, 2))
                dataByte(112) = Val("&h" & Mid(Strdou, 7, 2))
                tmpStr = "0.0" & Mid(tArry(1), 2, tArry(1).Length - 1)
                tmpDou = tmpStr * 10000
                Strdou = Right("0000" & Hex(tmpDou), 4)
                dataByte(113) = Val("&h" & Mid(Strdou, 1, 2))
                dataByte(114) = Val("&h" & Mid(Strdou, 3, 2))
            End If
        Else
            Strdou = Right("0000000000" & Hex(tmpDou * 10), 8)
            dataByte(109) = Val("&h" & Mid(Strdou, 1, 2))
            dataByte(110) = Val("&h" & Mid(Strdou, 3, 2))
            dataByte(111) = Val("&h" & Mid(Strdou, 5, 2))
            dataByte(112) = Val("&h" & Mid(Strdou, 7, 2))
            dataByte(113) = &H0
            dataByte(114) = &H0
        End If

        parmLong = LocalData.CRC(dataByte)

        getCRC_String = Right("0000" & Hex(parmLong), 4)
        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)

        Dim Crc1, Crc2 As Byte
        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(116)

        dataByte(115) = Crc2
        dataByte(116) = Crc1
        Return dataByte
    End Function
    ''' <summary>
    ''' 清零耗电
    ''' </summary>
    Public Function ClearElec(ByVal Addr As Integer, ByVal Index As Integer, ByVal Dntype As Integer) As Byte()
        ' The same 0xF4 frame as SetElec, with all 108 data bytes zero. The start register low
        ' byte is 18 * (Dntype + 1), 18 for 0 and 36 for 1, and must stay at or below 255.
        Dim dataByte(114) As Byte
        Dim st, st1, getCRC_String As String
        Dim parmLong, getCRC_Long As Long
        Dim Crc1, Crc2 As Byte
        dataByte(0) = Addr
        dataByte(1) = &HF4
        dataByte(2) = 3 + Index
        dataByte(3) = 80 * Dntype + 18
        dataByte(4) = &H0
        dataByte(5) = &H36
        dataByte(6) = &H6C

        ' A new Byte array already starts at zero, so this loop only restates that for bytes 7 to
        ' 114.
        For i As Integer = 7 To 114
            dataByte(i) = &H0
        Next
        parmLong = LocalData.CRC(dataByte)
        getCRC_String = Right("0000" & Hex(parmLong), 4)
        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)

        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(116)

        dataByte(115) = Crc2
        dataByte(116) = Crc1
        Return dataByte
    End Function
    '=================================================================================================================================================继电器设置
    Public Function ReadJDQFun(ByVal Addr As Integer, ByVal Index As Integer) As Byte()
        ' Reads 2 registers, at 0x0100 for Index 0 and 0x0102 for any other Index. The reply is 9
        ' bytes.
        Dim dataByte(5) As Byte
        Dim st, st1, getCRC_String As String
        Dim parmLong, getCRC_Long As Long

        dataByte(0) = Addr
        dataByte(1) = &H3
        dataByte(2) = &H1
        If Index = 0 Then
            dataByte(3) = &H0
        Else
            dataByte(3) = &H2
        End If

        dataByte(4) = &H0
        dataByte(5) = &H2

        parmLong = LocalData.CRC(dataByte)

        getCRC_String = Right("0000" & Hex(parmLong), 4)
        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)

        Dim Crc1, Crc2 As Byte
        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(7)

        dataByte(6) = Crc2
        dataByte(7) = Crc1
        Return dataByte
    End Function
    ''' <summary>
    ''' Writes the same 2 registers: pulse width, a flag byte, then the delay and reset times in
    ''' tenths. No return type is declared, so the Byte array comes back as Object.
    ''' </summary>
    Public Function SetJDQFun(ByVal Addr As Integer, ByVal MV As ModuleValue, ByVal Index As Integer)
        Dim dataByte(10) As Byte
        Dim st, st1, getCRC_String, strBin, hex5, hex2 As String
        Dim parmLong, getCRC_Long As Long

        dataByte(0) = Addr
        dataByte(1) = &H10
        dataByte(2) = &H1
        If Index = 0 Then   '继电器
            dataByte(3) = &H0
        Else
            dataByte(3) = &H2
        End If

        dataByte(4) = &H0
        dataByte(5) = &H2
        dataByte(6) = &H4
        ' MCData is sent in tenths, so it must parse as 0 to 25.5.
        dataByte(7) = MV.MCData * 10
        strBin = "00000"

        ' True appends "1" and False appends "0". McType True, XHorDK False and IsLock True give
        ' "00000101".
        If MV.McType Then strBin &= "1" Else If Not MV.McType Then strBin &= "0"

        If MV.XHorDK Then strBin &= "1" Else If Not MV.XHorDK Then strBin &= "0"

        If MV.IsLock Then strBin &= "1" Else If Not MV.IsLock Then strBin &= "0"
        hex5 = ""
        hex5 = LocalData.BCDToHex(Left(strBin, 4)) & LocalData.BCDToHex(Right(strBin, 4))

        dataByte(8) = Val("&H" & hex5 & "&")
        ' Times are sent in tenths, so 2.5 is sent as 25. Values above 25.5 overflow the Byte.
        dataByte(9) = MV.YsTime * 10
        dataByte(10) = MV.FwTime * 10

        parmLong = LocalData.CRC(dataByte)

        getCRC_String = Right("0000" & Hex(parmLong), 4)
        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)

        Dim Crc1, Crc2 As Byte
        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(12)

        dataByte(11) = Crc2
        dataByte(12) = Crc1

        Return dataByte


    End Function
    ''' <summary>
    ''' Function 0x01 reads 2 coils from 0. The reply carries one status byte at Data(3).
    ''' </summary>
    Public Function ReadJDQ(ByVal Addr As Integer) As Byte()
        Dim dataByte(5) As Byte
        Dim st, st1, getCRC_String As String
        Dim parmLong, getCRC_Long As Long

        dataByte(0) = Addr
        dataByte(1) = &H1
        dataByte(2) = &H0
        dataByte(3) = &H0
        dataByte(4) = &H0
        dataByte(5) = &H2


        parmLong = LocalData.CRC(dataByte)
        getCRC_String = Right("0000" & Hex(parmLong), 4)
        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)

        Dim Crc1, Crc2 As Byte
        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(7)

        dataByte(6) = Crc2
        dataByte(7) = Crc1
        Return dataByte
    End Function
    ''' <summary>
    ''' Function 0x05 on coil number index, which must be 0 to 255. The value is FF 00 or 00 00.
    ''' </summary>
    Public Function SetJDQ(ByVal Addr As Integer, ByVal mv As ModuleValue, ByVal index As Integer) As Byte()
        Dim dataByte(5) As Byte
        Dim st, st1, getCRC_String As String
        Dim parmLong, getCRC_Long As Long

        dataByte(0) = Addr
        dataByte(1) = &H5
        dataByte(2) = &H0
        dataByte(3) = index
        ' Either flag being True sends FF 00, whichever coil index is targeted. Both must be False
        ' to send 00 00.
        If mv.IsOn Or mv.Ison1 Then
            dataByte(4) = &HFF
        Else
            dataByte(4) = &H0
        End If
        dataByte(5) = &H0

        parmLong = LocalData.CRC(dataByte)

        getCRC_String = Right("0000" & Hex(parmLong), 4)
        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)

        Dim Crc1, Crc2 As Byte
        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(7)

        dataByte(6) = Crc2
        dataByte(7) = Crc1
        Return dataByte
    End Function
    ''' <summary>
    ''' Index 0 and 1 read 3 registers (11-byte reply) and Index 2 reads 4 (13 bytes). Any other
    ''' Index leaves bytes 2 to 5 at zero, which asks for 0 registers from 0x0000.
    ''' </summary>
    Public Function ReadKZZ(ByVal Addr As Integer, ByVal Index As Integer) As Byte()
        Dim dataByte(5) As Byte
        Dim st, st1, getCRC_String As String
        Dim parmLong, getCRC_Long As Long

        dataByte(0) = Addr
        dataByte(1) = &H3

        Select Case Index
            Case 0  '第一个控制字
                dataByte(2) = &H1
                dataByte(3) = &H4
                dataByte(4) = &H0
                dataByte(5) = &H3
            Case 1 '第二个控制字

                dataByte(2) = &H1
                dataByte(3) = &H7
                dataByte(4) = &H0
                dataByte(5) = &H3
            Case 2 '输出控制字
                dataByte(2) = &H1
                dataByte(3) = &HA
                dataByte(4) = &H0
                dataByte(5) = &H4
        End Select

        parmLong = LocalData.CRC(dataByte)
        getCRC_String = Right("0000" & Hex(parmLong), 4)
        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)
        Dim Crc1, Crc2 As Byte
        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(7)

        dataByte(6) = Crc2
        dataByte(7) = Crc1
        Return dataByte
    End Function
    Public Function SetKZZ(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim dataByte() As Byte
        Dim st, st1, getCRC_String As String
        Dim parmLong, getCRC_Long As Long
        Dim Crc1, Crc2 As Byte
        Dim strKzz As String
        ' The frame shape comes from LocalData.KZZIndex, not from a parameter. KZZIndex 2 writes 4
        ' registers (three control words plus SCJG and SCCS), while 0 and 1 write 3. Any other
        ' value leaves bytes 2 to 6 at zero.
        If LocalData.KZZIndex = 2 Then
            ReDim dataByte(14)
        Else
            ReDim dataByte(12)
        End If
        dataByte(0) = Addr
        dataByte(1) = &H10
        Select Case LocalData.KZZIndex
            Case 0  '第一个控制字
                dataByte(2) = &H1
                dataByte(3) = &H4
                dataByte(4) = &H0
                dataByte(5) = &H3
                dataByte(6) = &H6

            Case 1 '第二个控制字

                dataByte(2) = &H1
                dataByte(3) = &H7
                dataByte(4) = &H0
                dataByte(5) = &H3
                dataByte(6) = &H6
            Case 2 '输出控制字
                dataByte(2) = &H1
                dataByte(3) = &HA
                dataByte(4) = &H0
                dataByte(5) = &H4
                dataByte(6) = &H8
        End Select

        ' Each Kzzstr entry must hold at least four hex digits. The first two become the high byte
        ' and the next two the low byte.
        strKzz = mv.Kzzstr(0)
        dataByte(7) = "&H" & Mid(strKzz, 1, 2)
        dataByte(8) = "&H" & Mid(strKzz, 3, 2)
        strKzz = mv.Kzzstr(1)
        dataByte(9) = "&H" & Mid(strKzz, 1, 2)
        dataByte(10) = "&H" & Mid(strKzz, 3, 2)
        strKzz = mv.Kzzstr(2)
        dataByte(11) = "&H" & Mid(strKzz, 1, 2)
        dataByte(12) = "&H" & Mid(strKzz, 3, 2)

        ' KZZIndex 2 returns here with its own CRC over 15 bytes, 17 bytes in all. The path below
        ' handles the 13-byte body, 15 bytes in all.
        If LocalData.KZZIndex = 2 Then
            ' SCJG and SCCS share one register, high byte then low byte, each 0 to 255.
            dataByte(13) = mv.SCJG
            dataByte(14) = mv.SCCS

            parmLong = LocalData.CRC(dataByte)

            getCRC_String = Right("0000" & Hex(parmLong), 4)
            st = getCRC_String.Substring(0, 2)
            st1 = getCRC_String.Substring(2, 2)

            Crc1 = Val("&H" & st)
            Crc2 = Val("&H" & st1)
            ReDim Preserve dataByte(16)

            dataByte(15) = Crc2
            dataByte(16) = Crc1
            Return dataByte
        End If

        parmLong = LocalData.CRC(dataByte)

        getCRC_String = Right("0000" & Hex(parmLong), 4)
        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)

        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(14)

        dataByte(13) = Crc2
        dataByte(14) = Crc1
        Return dataByte
    End Function
    ''' <summary>
    ''' Reads 27 registers from 0x0111, giving a 59-byte reply.
    ''' </summary>
    Public Function ReadWarnData(ByVal Addr As Integer) As Byte()
        Dim dataByte(5) As Byte
        Dim st, st1, getCRC_String As String
        Dim parmLong, getCRC_Long As Long
        dataByte(0) = Addr
        dataByte(1) = &H3
        dataByte(2) = &H1
        dataByte(3) = &H11
        dataByte(4) = &H0
        dataByte(5) = &H1B

        parmLong = LocalData.CRC(dataByte)

        getCRC_String = Right("0000" & Hex(parmLong), 4)
        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)
        Dim Crc1, Crc2 As Byte
        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(7)

        dataByte(6) = Crc2
        dataByte(7) = Crc1
        Return dataByte
    End Function
    ''' <summary>
    ''' Writes the 27 WarnData registers, 54 (0x36) data bytes, a 63-byte frame in all.
    ''' </summary>
    Public Function SetWarnData(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim dataByte(60) As Byte
        Dim st, st1, getCRC_String, strWarnData As String
        Dim parmLong, getCRC_Long As Long
        Dim Crc1, Crc2 As Byte
        Dim j As Double = 1
        dataByte(0) = Addr
        dataByte(1) = &H10
        dataByte(2) = &H1
        dataByte(3) = &H11
        dataByte(4) = &H0
        dataByte(5) = &H1B
        dataByte(6) = &H36
        Dim dataJuffer As Single
        For i As Integer = 0 To 26
            dataJuffer = mv.WarnData(i)
            ' j = 1 sets the scale. Hex rounds to a whole number first, so 220.6 gives 221, sent
            ' as 00 DD. Negative values keep their low 16 bits in two's complement (-5 gives FF
            ' FB). Values above 65535 lose their upper bits.
            strWarnData = Right("0000" & Hex(j * dataJuffer).Trim, 4)
            dataByte(7 + 2 * i) = Val("&H" & strWarnData.Substring(0, 2))
            dataByte(8 + 2 * i) = Val("&H" & strWarnData.Substring(2, 2))
        Next
        parmLong = LocalData.CRC(dataByte)

        getCRC_String = Right("0000" & Hex(parmLong), 4)
        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)

        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(62)


        dataByte(61) = Crc2
        dataByte(62) = Crc1
        Return dataByte
    End Function
    ''' <summary>
    ''' Function 0x02 reads 14 inputs from 0. The reply carries two bytes, Data(3) and Data(4).
    ''' </summary>
    Public Function ReadKGL(ByVal Addr As Integer) As Byte()
        Dim dataByte(5) As Byte
        Dim st, st1, getCRC_String As String
        Dim parmLong, getCRC_Long As Long
        dataByte(0) = Addr
        dataByte(1) = &H2
        dataByte(2) = &H0
        dataByte(3) = &H0
        dataByte(4) = &H0
        dataByte(5) = &HE
        parmLong = LocalData.CRC(dataByte)

        getCRC_String = Right("0000" & Hex(parmLong), 4)
        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)

        Dim Crc1, Crc2 As Byte
        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(7)

        dataByte(6) = Crc2
        dataByte(7) = Crc1

        Return dataByte
    End Function
    ''' <summary>
    ''' 读自动上报
    ''' </summary>
    Public Function ReadAutoWarn(ByVal Addr As Integer) As Byte()
        ' Reads 3 registers from 0x0019, giving an 11-byte reply. DealData decodes it into
        ' WarnInfoRead when CommandName is "读报警信息".
        Dim dataByte(5) As Byte
        Dim st, st1, getCRC_String As String
        Dim parmLong, getCRC_Long As Long
        dataByte(0) = Addr
        dataByte(1) = &H3
        dataByte(2) = &H0
        dataByte(3) = &H19
        dataByte(4) = &H0
        dataByte(5) = &H3
        parmLong = LocalData.CRC(dataByte)

        getCRC_String = Right("0000" & Hex(parmLong), 4)
        st = getCRC_String.Substring(0, 2)
        st1 = getCRC_String.Substring(2, 2)

        Dim Crc1, Crc2 As Byte
        Crc1 = Val("&H" & st)
        Crc2 = Val("&H" & st1)
        ReDim Preserve dataByte(7)

        dataByte(6) = Crc2
        dataByte(7) = Crc1
        Return dataByte
    End Function
    ''' <summary>
    ''' Turns one received frame, CRC bytes included, into a new ModuleValue. The function code
    ''' picks the branch, and for 0x03 the frame length does. Only the fields of the recognised
    ''' reply are filled, and the rest keep their defaults.
    ''' </summary>
    Public Function DealData(ByVal Data() As Byte, ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As EX8018.ModuleValue
        Dim str As String
        Dim str1 As String
        Dim RetuenValue As New EX8018.ModuleValue
        Dim HshDntypeValue As New Dictionary(Of String, String)
        Dim HshElecValue As New Dictionary(Of String, String)
        ' bs is a Double set to 1, and it leads each multi-byte product so the sum is done in
        ' Double. Without it, Data(n) * 256 * 256 * 256 is Integer arithmetic, which overflows
        ' once the top byte is 0x80 or more (0x80 * 2^24 = 2^31). Keep bs in front of any new
        ' 32-bit sum.
        Dim bs As Double = 1
        Dim sb As Double = 0
        Dim PLL As Double = 0
        Dim Hz As Double = 0
        Dim substr As String = ""
        Dim strTemp As String
        Dim ttt As String

        bs = 1

        Dim IsTrue As Boolean = LocalData.JudgeCheck(Data)
        If IsTrue Then

            '读继电器
            If Data(1) = &H1 Then

                RetuenValue.DataType = CommandType.ReadJDQ
                substr = Right("0" & Hex(Data(3)), 2)
                substr = LocalData.ZHuanHuan(Left(substr, 1)) & LocalData.ZHuanHuan(Right(substr, 1))
                ' The last character of the converted byte sets IsOn and the one before it sets
                ' Ison1. A character that is neither 0 nor 1 leaves the field False.
                If Val(Mid(substr, substr.Length, 1)) = 0 Then
                    RetuenValue.IsOn = False
                ElseIf Val(Mid(substr, substr.Length, 1)) = 1 Then
                    RetuenValue.IsOn = True
                End If
                If Val(Mid(substr, substr.Length - 1, 1)) = 0 Then
                    RetuenValue.Ison1 = False
                ElseIf Val(Mid(substr, substr.Length - 1, 1)) = 1 Then
                    RetuenValue.Ison1 = True
                End If
            ElseIf Data(1) = &H2 Then '读开关量
                RetuenValue.DataType = CommandType.ReadKGL
                str = Right("00" & Hex(Data(3)), 2) & Right("00" & Hex(Data(4)), 2)
                For i As Integer = 0 To str.Length - 1 Step 1
                    substr += LocalData.ZHuanHuan(Mid(str, i + 1, 1))
                Next
                strTemp = ""
                ' This swaps the two 8-character halves so the part built from Data(4) comes
                ' first, then Data(3). It expects ZHuanHuan to return four characters per hex
                ' digit.
                For i As Integer = 9 To 16
                    strTemp += Mid(substr, i, 1)
                Next
                For i As Integer = 1 To 8
                    strTemp += Mid(substr, i, 1)
                Next
                substr = strTemp
                RetuenValue.KGLStr = substr

            ElseIf Data(1) = &H5 Then '手动设置继电器
                RetuenValue.DataType = CommandType.SetJDQ
            ElseIf Data(1) = &H67 Then '自动上报
                RetuenValue.DataType = CommandType.ReadAuto
                ' AutoWarnData is a complete 10-byte frame: the sender's address, 0x67, Data(8) to
                ' Data(13), then the CRC low byte first. The reply must be at least 14 bytes long.
                Dim AutoArry(7) As Byte
                str = Data(0)
                AutoArry(0) = Val(str)
                AutoArry(1) = &H67
                AutoArry(2) = Data(8)
                AutoArry(3) = Data(9)
                AutoArry(4) = Data(10)
                AutoArry(5) = Data(11)
                AutoArry(6) = Data(12)
                AutoArry(7) = Data(13)
                Dim CRC1 As Long = LocalData.CRC(AutoArry)
                str = Right("0000" & Hex(CRC1), 4)
                Dim Crc2 As Double = Val("&H" & str.Substring(0, 2))
                Dim Crc3 As Double = Val("&H" & str.Substring(2, 2))
                ReDim Preserve AutoArry(9)
                AutoArry(8) = Crc3
                AutoArry(9) = Crc2
                RetuenValue.AutoWarnData = AutoArry
                ' Data(2) to Data(13) are read as six 16-bit words. Each word's four hex digits
                ' are expanded with ZHuanHuan into WarnInfo(0) to WarnInfo(5).
                For i As Integer = 0 To 5
                    substr = Right("00" & Hex(Data(2 * i + 2)), 2) & Right("00" & Hex(Data(2 * i + 3)), 2)
                    str = ""
                    For j As Integer = 0 To 3
                        str += LocalData.ZHuanHuan(Mid(substr, j + 1, 1))
                    Next
                    RetuenValue.WarnInfo(i) += str
                Next
                Return RetuenValue
            ElseIf Data(1) = &H3 Then
                ' Function 0x03 replies carry no register address, so the only way to tell them
                ' apart is total length: 3 header bytes, 2 bytes per register, then 2 CRC bytes.
                ' Reading n registers gives 2n + 5 bytes. ReadI's 8 registers give 21 and
                ' SearchSingleCmd's 32 give 69. A new read whose length matches an existing branch
                ' will be decoded as that branch.
                Dim DataLength As Integer = Data.Length
                ' 7 bytes is a one-register read, and ReadAddrBtl, ReadUBB and ReadGDZS all
                ' produce it. LocalData.CommandName must therefore hold the matching name before
                ' the reply is decoded. With any other name DataType stays 0, which no CommandType
                ' member has.
                If DataLength = 7 Then
                    If LocalData.CommandName = "读地址波特率" Then
                        RetuenValue.DataType = CommandType.ReadAddrbtl
                        RetuenValue.Addr = Data(3)
                        str = Right("00" & Hex(Data(4)).Trim, 2)
                        substr = LocalData.ZHuanHuan(Mid(str, 1, 1))
                        Dim strPty As String = Mid(substr, 1, 2)
                        ' The first two characters of ZHuanHuan's result for the high hex digit
                        ' pick ParityIndex 0 to 3. Any other pair leaves it at 0.
                        Select Case strPty
                            Case "00"
                                RetuenValue.ParityIndex = 0
                            Case "01"
                                RetuenValue.ParityIndex = 1
                            Case "10"
                                RetuenValue.ParityIndex = 2
                            Case "11"
                                RetuenValue.ParityIndex = 3
                        End Select
                        ' This undoes the +3 from SetAddrBtl, so low digit 5 gives BtlIndex 2. Val
                        ' reads a letter digit A to F as 0, which gives -3.
                        RetuenValue.BtlIndex = Val(Mid(str, 2, 1)) - 3
                    ElseIf LocalData.CommandName = "读电压变比" Then
                        RetuenValue.DataType = CommandType.ReadUbb
                        RetuenValue.Ubb = bs * Data(3) * 256 + Data(4)
                    ElseIf LocalData.CommandName = "读供电指示" Then
                        RetuenValue.DataType = CommandType.ReadGD
                        RetuenValue.GDZS = Data(4)
                    End If
                    ' CommandName is cleared only here and in the 69-byte branch. The 11-, 13- and
                    ' 149-byte branches leave it set for the next reply.
                    LocalData.CommandName = ""
                ElseIf DataLength = 9 Then  '读继电器功能
                    RetuenValue.DataType = CommandType.ReadJDQfun
                    ' MCData, YsTime and FwTime come back in tenths, so raw 25 gives 2.5.
                    RetuenValue.MCData = Data(3) / 10
                    substr = Right("00" & Hex(Data(4)), 2)
                    substr = LocalData.ZHuanHuan(Right(substr, 1))

                    ' Characters 2, 3 and 4 of ZHuanHuan's result for the low hex digit of Data(4)
                    ' set McType, XHorDK and IsLock. A 1 gives True and a 0 gives False.
                    If Mid(substr, 2, 1) = 1 Then
                        RetuenValue.McType = True
                    Else
                        RetuenValue.McType = False
                    End If

                    If Mid(substr, 3, 1) = 1 Then
                        RetuenValue.XHorDK = True
                    Else
                        RetuenValue.XHorDK = False
                    End If

                    If Mid(substr, 4, 1) = 1 Then
                        RetuenValue.IsLock = True
                    Else
                        RetuenValue.IsLock = False
                    End If
                    RetuenValue.YsTime = (Data(5) / 10)
                    RetuenValue.FwTime = (Data(6) / 10)


                ElseIf DataLength = 11 Then
                    ' 11 bytes is a three-register read: ReadKZZ with Index 0 or 1, or
                    ' ReadAutoWarn's three registers. CommandName decides which. Any other name
                    ' leaves DataType 0.
                    If LocalData.CommandName = "读控制字" Then
                        RetuenValue.DataType = CommandType.ReadKZZ
                        Dim KZZArry(2) As String
                        KZZArry(0) = Right("00" & Hex(Data(3)), 2) & Right("00" & Hex(Data(4)), 2)
                        KZZArry(1) = Right("00" & Hex(Data(5)), 2) & Right("00" & Hex(Data(6)), 2)
                        KZZArry(2) = Right("00" & Hex(Data(7)), 2) & Right("00" & Hex(Data(8)), 2)
                        Dim SubStr1 As String = ""
                        SubStr1 = KZZArry(0)
                        substr = ""
                        For i As Integer = 0 To SubStr1.Length - 1 Step 1
                            substr += LocalData.ZHuanHuan(Mid(SubStr1, i + 1, 1))
                        Next
                        RetuenValue.Kzzstr(0) = substr
                        SubStr1 = KZZArry(1)
                        substr = ""
                        For i As Integer = 0 To SubStr1.Length - 1 Step 1
                            substr += LocalData.ZHuanHuan(Mid(SubStr1, i + 1, 1))
                        Next
                        RetuenValue.Kzzstr(1) = substr
                        SubStr1 = KZZArry(2)
                        substr = ""
                        For i As Integer = 0 To SubStr1.Length - 1 Step 1
                            substr += LocalData.ZHuanHuan(Mid(SubStr1, i + 1, 1))
                        Next
                        RetuenValue.Kzzstr(2) = substr
                        If LocalData.KZZIndex = 2 Then
                            RetuenValue.SCJG = Data(9)
                            RetuenValue.SCCS = Data(10)
                        End If


                    ElseIf LocalData.CommandName = "读报警信息" Then
                        RetuenValue.DataType = CommandType.ReadWarnInfo
                        ' The same expansion is applied to three words starting at Data(3), into
                        ' WarnInfoRead(0) to WarnInfoRead(2).
                        For i As Integer = 0 To 2 Step 1
                            substr = Right("00" & Hex(Data(2 * i + 3)), 2) & Right("00" & Hex(Data(2 * i + 4)), 2)
                            str = ""
                            For j As Integer = 0 To 3
                                str += LocalData.ZHuanHuan(Mid(substr, j + 1, 1))
                            Next
                            RetuenValue.WarnInfoRead(i) += str
                        Next
                    End If
                ElseIf DataLength = 13 Then
                    ' 13 bytes is a four-register read: ReadKZZ with Index 2, or ReadCXFX. Any
                    ' CommandName other than "读控制字" is decoded with the ReadCXFX layout.
                    If LocalData.CommandName = "读控制字" Then
                        RetuenValue.DataType = CommandType.ReadKZZ
                        Dim KZZArry(2) As String
                        KZZArry(0) = Right("00" & Hex(Data(3)), 2) & Right("00" & Hex(Data(4)), 2)
                        KZZArry(1) = Right("00" & Hex(Data(5)), 2) & Right("00" & Hex(Data(6)), 2)
                        KZZArry(2) = Right("00" & Hex(Data(7)), 2) & Right("00" & Hex(Data(8)), 2)
                        Dim SubStr1 As String = ""
                        SubStr1 = KZZArry(0)
                        substr = ""
                        For i As Integer = 0 To SubStr1.Length - 1 Step 1
                            substr += LocalData.ZHuanHuan(Mid(SubStr1, i + 1, 1))
                        Next
                        RetuenValue.Kzzstr(0) = substr
                        SubStr1 = KZZArry(1)
                        substr = ""
                        For i As Integer = 0 To SubStr1.Length - 1 Step 1
                            substr += LocalData.ZHuanHuan(Mid(SubStr1, i + 1, 1))
                        Next
                        RetuenValue.Kzzstr(1) = substr
                        SubStr1 = KZZArry(2)
                        substr = ""
                        For i As Integer = 0 To SubStr1.Length - 1 Step 1
                            substr += LocalData.ZHuanHuan(Mid(SubStr1, i + 1, 1))
                        Next
                        RetuenValue.Kzzstr(2) = substr

                        ' Data(9) and Data(10) are the high and low bytes of the fourth register,
                        ' the order in which SetKZZ writes SCJG and SCCS.
                        If LocalData.KZZIndex = 2 Then
                            RetuenValue.SCJG = Data(9)
                            RetuenValue.SCCS = Data(10)
                        End If

                    Else

                        ' This is the layout SetCXFX writes: two 16-bit times, a zero byte at
                        ' Data(7), JXfs at Data(8), then CXStr as four hex digits.
                        RetuenValue.DataType = CommandType.ReadCXFX
                        RetuenValue.UpdateDataTime = (bs * Data(3) * 256 + Data(4)).ToString '更新数据时间
                        RetuenValue.BGlightTime = (bs * (Data(5) * 256 + Data(6))).ToString  '背光时间
                        '设置传输方式
                        RetuenValue.JXfs = Data(8)
                        RetuenValue.CXStr = Right("00" & Hex(Data(9)), 2) & Right("00" & Hex(Data(10)), 2)
                    End If

                ElseIf DataLength = 21 Then
                    RetuenValue.DataType = CommandType.ReadI
                    ' I01 to I04 are Integer, so the tenths are rounded away: raw 55 gives 5.5,
                    ' which is stored as 6.
                    RetuenValue.I01 = (bs * Data(3) * 256 + Data(4)) / 10
                    RetuenValue.Ibb1 = (bs * Data(5) * 256 + Data(6)).ToString
                    RetuenValue.I02 = (bs * Data(7) * 256 + Data(8)) / 10
                    RetuenValue.Ibb2 = (bs * Data(9) * 256 + Data(10)).ToString
                    RetuenValue.I03 = (bs * Data(11) * 256 + Data(12)) / 10
                    RetuenValue.Ibb3 = (bs * Data(13) * 256 + Data(14)).ToString
                    RetuenValue.I04 = (bs * Data(15) * 256 + Data(16)) / 10
                    RetuenValue.Ibb4 = (bs * Data(17) * 256 + Data(18)).ToString
                ElseIf DataLength = 47 Then  '读耗电

                    RetuenValue.DataType = CommandType.ReadElec
                    For j As Integer = 1 To 6

                        ' Counter j takes registers 2(j - 1) and 2(j - 1) + 1 as a 32-bit count of
                        ' tenths, so 00 00 04 D2 gives 123.4.
                        RetuenValue.Elec(j - 1) = (bs * Data(4 * (j - 1) + 3) * 256 * 256 * 256 + bs * Data((4 * (j - 1) + 4)) * 256 * 256 + bs * Data(4 * (j - 1) + 5) * 256 + Data((4 * (j - 1) + 6))) / 10
                    Next

                    For j As Integer = 1 To 6

                        ' Registers 15 to 20 hold the fraction words for the six counters in
                        ' registers 0 to 11. Registers 12 to 14 are not read. For j = 1 the word
                        ' is Data(33) and Data(34), and results are rounded to four decimals.
                        RetuenValue.Elec(j - 1) = CDbl(Format(RetuenValue.Elec(j - 1) + (bs * Data((2 * (15 + j - 1) + 3)) * 256 + Data(2 * (15 + j - 1) + 4)) / 10000, "#0.0000"))


                    Next
                ElseIf DataLength = 59 Then
                    RetuenValue.DataType = CommandType.ReadWarnData
                    For i As Integer = 0 To 26
                        ' Thresholds come back as raw 16-bit values with no scaling, the same form
                        ' SetWarnData writes.
                        RetuenValue.WarnData(i) = bs * Data(3 + 2 * i) * 256 + bs * Data(4 + 2 * i)
                    Next
                ElseIf DataLength = 69 Then
                    '搜索设备
                    If LocalData.CommandName = "读配置" Then
                        RetuenValue.DataType = CommandType.ReadAllPara
                    Else
                        RetuenValue.DataType = CommandType.SearchData
                    End If
                    LocalData.CommandName = ""
                    str = Right("00" & Hex(Data(3)), 2)
                    ' ModType is "EX", then the two hex digits of Data(3) split by "-", then
                    ' Data(4) in hex. 0x80 and 0x18 give "EX8-018".
                    RetuenValue.ModType = "EX" & Left(str, 1) & "-" & Right(str, 1) & Right("00" & Hex(Data(4)), 2)
                    ' The hex text of Data(6) is read as a decimal number: 0x12 gives "12", then
                    ' 1.2, then "V1.2". Val stops at a letter, so 0x1A gives "V0.1".
                    ttt = Format(Val(Hex(Data(6))) / 10, "#0.0")
                    RetuenValue.Version = "V" & ttt
                    ' In this 32-register block, register n sits at Data(3 + 2n) high and Data(4 +
                    ' 2n) low, so the fields line up with the single reads. Address is the high
                    ' byte of register 4 (Data(11)), Ubb is register 5 and Ibb register 6. The two
                    ' times are registers 7 and 8, JXfs the low byte of 9 and CXStr register 10.
                    ' Currents start at 0x0B, and GDZS is the low byte of 0x1F (Data(66)).
                    RetuenValue.U0 = bs * Data(7) * 256 + Data(8)
                    RetuenValue.I0 = bs * Data(9) * 256 + Data(10)
                    RetuenValue.Addr = Data(11)
                    str = Right("00" & Hex(Data(12)).Trim, 2)
                    substr = LocalData.ZHuanHuan(Mid(str, 1, 1))
                    Dim strPty As String = Mid(substr, 1, 2)
                    Select Case strPty
                        Case "00"
                            RetuenValue.ParityIndex = 0
                        Case "01"
                            RetuenValue.ParityIndex = 1
                        Case "10"
                            RetuenValue.ParityIndex = 2
                        Case "11"
                            RetuenValue.ParityIndex = 3
                    End Select

                    RetuenValue.BtlIndex = Val(Mid(str, 2, 1)) - 3
                    RetuenValue.Ubb = bs * Data(13) * 256 + Data(14)
                    RetuenValue.Ibb = bs * Data(15) * 256 + Data(16)
                    RetuenValue.UpdateDataTime = bs * Data(17) * 256 + Data(18)
                    RetuenValue.BGlightTime = bs * Data(19) * 256 + Data(20)

                    RetuenValue.JXfs = Data(22)
                    RetuenValue.CXStr = Right("00" & Hex(Data(23)), 2) & Right("00" & Hex(Data(24)), 2)
                    RetuenValue.I01 = (bs * Data(25) * 256 + Data(26)) / 10
                    RetuenValue.Ibb1 = (bs * Data(27) * 256 + Data(28)).ToString
                    RetuenValue.I02 = (bs * Data(29) * 256 + Data(30)) / 10
                    RetuenValue.Ibb2 = (bs * Data(31) * 256 + Data(32)).ToString
                    RetuenValue.I03 = (bs * Data(33) * 256 + Data(34)) / 10
                    RetuenValue.Ibb3 = (bs * Data(35) * 256 + Data(36)).ToString
                    RetuenValue.I04 = (bs * Data(37) * 256 + Data(38)) / 10
                    RetuenValue.Ibb4 = (bs * Data(39) * 256 + Data(40)).ToString
                    RetuenValue.GDZS = Data(66)

                ElseIf DataLength = 149 Then '三相电
                    ' A CommandName other than these three leaves DataType 0 and the arrays unset.
                    If LocalData.CommandName = "读三相消耗" Then
                        RetuenValue.DataType = CommandType.ReadElecSX


                        For j As Integer = 0 To 23
                            ' Each of the 24 records is 6 bytes from Data(3 + 6j): a 32-bit count
                            ' of tenths, then a fraction word divided by 10000. Format rounds to
                            ' three decimals, so 123.4 + 0.0567 gives "123.457".
                            RetuenValue.ElecSX(j) = Format(((bs * Data(3 + 6 * j) * 256 * 256 * 256 + bs * Data(4 + 6 * j) * 256 * 256 + bs * Data(5 + 6 * j) * 256 + Data(6 + 6 * j)) / 10 + (bs * Data(7 + 6 * j) * 256 + Data(8 + 6 * j)) / 10000), "#0.000")
                        Next
                    ElseIf LocalData.CommandName = "读市电消耗" Then
                        RetuenValue.DataType = CommandType.ReadElecSD
                        For j As Integer = 0 To 23
                            RetuenValue.ElecSD(j) = Format(((bs * Data(3 + 6 * j) * 256 * 256 * 256 + bs * Data(4 + 6 * j) * 256 * 256 + bs * Data(5 + 6 * j) * 256 + Data(6 + 6 * j)) / 10 + (bs * Data(7 + 6 * j) * 256 + Data(8 + 6 * j)) / 10000), "#0.000")
                        Next
                    ElseIf LocalData.CommandName = "读油机消耗" Then
                        RetuenValue.DataType = CommandType.ReadElecYJ
                        For j As Integer = 0 To 23
                            RetuenValue.ElecYJ(j) = Format(((bs * Data(3 + 6 * j) * 256 * 256 * 256 + bs * Data(4 + 6 * j) * 256 * 256 + bs * Data(5 + 6 * j) * 256 + Data(6 + 6 * j)) / 10 + (bs * Data(7 + 6 * j) * 256 + Data(8 + 6 * j)) / 10000), "#0.000")
                        Next
                    End If
                ElseIf DataLength = 99 Then '读数据
                    RetuenValue.DataType = CommandType.ReadData
                    ' GatherTime is the local clock at decode time, since the reply carries no
                    ' timestamp.
                    RetuenValue.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                    Dim Ua_String As String
                    Dim IP_String As String
                    Dim YJS As Double

                    Dim u As Integer
                    Dim i As Integer
                    Dim P As Integer
                    Dim tP As Integer
                    Dim p1 As Integer

                    ' Data(77) to Data(81) are powers of ten for voltage, current, active,
                    ' reactive and apparent power. Each reading is raw / 10000 * 10 ^ exponent, so
                    ' raw 24000 with u = 2 gives 2.4 * 100 = 240 V.
                    u = Data(77)
                    i = Data(78)
                    P = Data(79)
                    tP = Data(80)
                    p1 = Data(81)
                    ' A single flag in Data(82) signs all power readings. If the fifth character
                    ' of Ua_String is "1", every total and per-phase active and reactive power is
                    ' negated. Apparent power and power factor are never negated.
                    IP_String = Right("00" & Hex(Data(82)), 2)
                    Ua_String = LocalData.ZHuanHuan(Mid(IP_String, 1, 1)) & LocalData.ZHuanHuan(Mid(IP_String, 2, 1))

                    ' Each entry is stored as "value,unit,GatherTime". The value is turned into
                    ' text using the current culture.
                    str = (bs * Data(3) * 256 + Data(4)) / 10000 * (10 ^ u) '总电压
                    str = str & ",V," & RetuenValue.GatherTime
                    HshDntypeValue.Add("A相电压", str)

                    str = (bs * Data(5) * 256 + Data(6)) / 10000 * (10 ^ u) '总电压
                    str = str & ",V," & RetuenValue.GatherTime
                    HshDntypeValue.Add("B相电压", str)

                    str = (bs * Data(7) * 256 + Data(8)) / 10000 * (10 ^ u) '总电压
                    str = str & ",V," & RetuenValue.GatherTime
                    HshDntypeValue.Add("C相电压", str)

                    str = (bs * Data(9) * 256 + Data(10)) / 10000 * (10 ^ u) '总电压
                    str = str & ",V," & RetuenValue.GatherTime
                    HshDntypeValue.Add("AB线电压", str)

                    str = (bs * Data(11) * 256 + Data(12)) / 10000 * (10 ^ u) '总电压
                    str = str & ",V," & RetuenValue.GatherTime
                    HshDntypeValue.Add("BC线电压", str)

                    str = (bs * Data(13) * 256 + Data(14)) / 10000 * (10 ^ u) '总电压
                    str = str & ",V," & RetuenValue.GatherTime
                    HshDntypeValue.Add("CA线电压", str)

                    str = (bs * Data(15) * 256 + Data(16)) / 10000 * (10 ^ i) '总电流
                    str = str & ",A," & RetuenValue.GatherTime
                    HshDntypeValue.Add("A相电流", str)

                    str = (bs * Data(17) * 256 + Data(18)) / 10000 * (10 ^ i) '总电流
                    str = str & ",A," & RetuenValue.GatherTime
                    HshDntypeValue.Add("B相电流", str)

                    str = (bs * Data(19) * 256 + Data(20)) / 10000 * (10 ^ i) '总电流
                    str = str & ",A," & RetuenValue.GatherTime
                    HshDntypeValue.Add("C相电流", str)

                    If Mid(Ua_String, 5, 1) = "1" Then
                        str = -((bs * Data(21) * 256 + Data(22)) / 10000) * (10 ^ P) '总有功功率
                    Else
                        str = (bs * Data(21) * 256 + Data(22)) / 10000 * (10 ^ P) '总有功功率
                    End If
                    str = str & ",kW," & RetuenValue.GatherTime
                    HshDntypeValue.Add("有功功率", str)

                    If Mid(Ua_String, 5, 1) = "1" Then
                        str = -((bs * Data(23) * 256 + Data(24)) / 10000) * (10 ^ tP) '总无功功率
                    Else

                        str = (bs * Data(23) * 256 + Data(24)) / 10000 * (10 ^ tP) '总无功功率
                    End If
                    str = str & ",kvar," & RetuenValue.GatherTime
                    HshDntypeValue.Add("无功功率", str)

                    str = (bs * Data(25) * 256 + Data(26)) / 10000 * (10 ^ p1) '总视在功率
                    str = str & ",kVA," & RetuenValue.GatherTime
                    HshDntypeValue.Add("视在功率", str)

                    ' Power factor uses no exponent: LocalData.BM's result divided by 10000. Its
                    ' unit field is empty, giving "value,,time".
                    str = (LocalData.BM(Data(27), Data(28)) / 10000) '功率因数
                    str = str & ",," & RetuenValue.GatherTime
                    HshDntypeValue.Add("功率因数", str)

                    If Mid(Ua_String, 5, 1) = "1" Then
                        str = -((bs * Data(29) * 256 + Data(30)) / 10000) * (10 ^ P) 'A相有功功率
                    Else

                        str = (bs * Data(29) * 256 + Data(30)) / 10000 * (10 ^ P) 'A相有功功率
                    End If
                    str = str & ",kW," & RetuenValue.GatherTime
                    HshDntypeValue.Add("A相有功功率", str)

                    If Mid(Ua_String, 5, 1) = "1" Then
                        str = -((bs * Data(31) * 256 + Data(32)) / 10000) * (10 ^ P) 'B相有功功率
                    Else
                        str = (bs * Data(31) * 256 + Data(32)) / 10000 * (10 ^ P) 'B相有功功率
                    End If
                    str = str & ",kW," & RetuenValue.GatherTime
                    HshDntypeValue.Add("B相有功功率", str)

                    If Mid(Ua_String, 5, 1) = "1" Then
                        str = -((bs * Data(33) * 256 + Data(34)) / 10000) * (10 ^ P) 'C相有功功率
                    Else
                        str = (bs * Data(33) * 256 + Data(34)) / 10000 * (10 ^ P) 'C相有功功率
                    End If
                    str = str & ",kW," & RetuenValue.GatherTime
                    HshDntypeValue.Add("C相有功功率", str)

                    If Mid(Ua_String, 5, 1) = "1" Then
                        str = -((bs * Data(35) * 256 + Data(36)) / 10000) * (10 ^ tP) 'A相无功功率
                    Else
                        str = (bs * Data(35) * 256 + Data(36)) / 10000 * (10 ^ tP) 'A相无功功率
                    End If

                    str = str & ",kvar," & RetuenValue.GatherTime
                    HshDntypeValue.Add("A相无功功率", str)

                    If Mid(Ua_String, 5, 1) = "1" Then
                        str = -((bs * Data(37) * 256 + Data(38)) / 10000) * (10 ^ tP) 'B相无功功率

                    Else
                        str = (bs * Data(37) * 256 + Data(38)) / 10000 * (10 ^ tP) 'B相无功功率
                    End If

                    str = str & ",kvar," & RetuenValue.GatherTime
                    HshDntypeValue.Add("B相无功功率", str)

                    If Mid(Ua_String, 5, 1) = "1" Then
                        str = -((bs * Data(39) * 256 + Data(40)) / 10000) * (10 ^ tP) 'C相无功功率
                    Else
                        str = (bs * Data(39) * 256 + Data(40)) / 10000 * (10 ^ tP) 'C相无功功率
                    End If
                    str = str & ",kvar," & RetuenValue.GatherTime
                    HshDntypeValue.Add("C相无功功率", str)

                    str = (bs * Data(41) * 256 + Data(42)) / 10000 * (10 ^ p1) 'A相视在功率
                    str = str & ",kVA," & RetuenValue.GatherTime
                    HshDntypeValue.Add("A相视在功率", str)

                    str = (bs * Data(43) * 256 + Data(44)) / 10000 * (10 ^ p1) 'B相视在功率
                    str = str & ",kVA," & RetuenValue.GatherTime
                    HshDntypeValue.Add("B相视在功率", str)

                    str = (bs * Data(45) * 256 + Data(46)) / 10000 * (10 ^ p1) 'C相视在功率
                    str = str & ",kVA," & RetuenValue.GatherTime
                    HshDntypeValue.Add("C相视在功率", str)

                    str = (LocalData.BM(Data(47), Data(48)) / 10000) 'A相功率因数
                    str = str & ",," & RetuenValue.GatherTime
                    HshDntypeValue.Add("A相功率因数", str)

                    str = (LocalData.BM(Data(49), Data(50)) / 10000) 'B相功率因数
                    str = str & ",," & RetuenValue.GatherTime
                    HshDntypeValue.Add("B相功率因数", str)

                    str = (LocalData.BM(Data(51), Data(52)) / 10000) 'C相功率因数
                    str = str & ",," & RetuenValue.GatherTime
                    HshDntypeValue.Add("C相功率因数", str)

                    ' Energy totals combine a 32-bit count of tenths at Data(53) to Data(76) with
                    ' a fraction word from Data(83) to Data(94), divided by 10000. This is the
                    ' same form SetElec writes.
                    YJS = (bs * Data(53) * 256 * 256 * 256 + bs * Data(54) * 256 * 256 + bs * Data(55) * 256 + Data(56)) / 10 '正向有功总电能
                    str = Format(YJS + (bs * Data(83) * 256 + Data(84)) / 10000, "#0.0000")
                    str = str & ",kWh," & RetuenValue.GatherTime
                    HshElecValue.Add("正向有功总电能", str)


                    YJS = (bs * Data(57) * 256 * 256 * 256 + bs * Data(58) * 256 * 256 + bs * Data(59) * 256 + Data(60)) / 10 '反向有功总电能
                    str = Format(YJS + (bs * Data(85) * 256 + Data(86)) / 10000, "#0.0000")
                    str = str & ",kWh," & RetuenValue.GatherTime
                    HshElecValue.Add("反向有功总电能", str)

                    YJS = (bs * Data(61) * 256 * 256 * 256 + bs * Data(62) * 256 * 256 + bs * Data(63) * 256 + Data(64)) / 10 '总有功电能
                    str = Format(YJS + (bs * Data(87) * 256 + Data(88)) / 10000, "#0.0000")
                    str = str & ",kWh," & RetuenValue.GatherTime
                    HshElecValue.Add("总有功电能", str)

                    YJS = (bs * Data(65) * 256 * 256 * 256 + bs * Data(66) * 256 * 256 + bs * Data(67) * 256 + Data(68)) / 10 '正向无功总电能
                    str = Format(YJS + (bs * Data(89) * 256 + Data(90)) / 10000, "#0.0000")
                    str = str & ",kvarh," & RetuenValue.GatherTime
                    HshElecValue.Add("正向无功总电能", str)

                    YJS = (bs * Data(69) * 256 * 256 * 256 + bs * Data(70) * 256 * 256 + bs * Data(71) * 256 + Data(72)) / 10 '反向无功总电能
                    str = Format(YJS + (bs * Data(91) * 256 + Data(92)) / 10000, "#0.0000")
                    str = str & ",kvarh," & RetuenValue.GatherTime
                    HshElecValue.Add("反向无功总电能", str)

                    YJS = (bs * Data(73) * 256 * 256 * 256 + bs * Data(74) * 256 * 256 + bs * Data(75) * 256 + Data(76)) / 10 '总无功电能
                    str = Format(YJS + (bs * Data(93) * 256 + Data(94)) / 10000, "#0.0000")
                    str = str & ",kvarh," & RetuenValue.GatherTime
                    HshElecValue.Add("总无功电能", str)

                    ' Frequency is in hundredths, so raw 5000 gives 50 Hz.
                    str = (bs * Data(95) * 256 + Data(96)) / 100    '频率
                    str = str & ",Hz," & RetuenValue.GatherTime
                    HshDntypeValue.Add("频率", str)

                    ' Both dictionaries are created fresh on each call, so every Add above meets a
                    ' new key.
                    RetuenValue.ValueHsh = HshDntypeValue
                    RetuenValue.ElecValueHsh = HshElecValue

                ElseIf DataLength = 113 Then
                    RetuenValue.DataType = CommandType.ReadElecDX
                    Dim dnBufer(17) As String
                    For j As Integer = 0 To 17
                        dnBufer(j) = Format(((bs * Data(3 + 6 * j) * 256 * 256 * 256 + bs * Data(4 + 6 * j) * 256 * 256 + bs * Data(5 + 6 * j) * 256 + Data(6 + 6 * j)) / 10 + (bs * Data(7 + 6 * j) * 256 + Data(8 + 6 * j)) / 10000), "#0.000")
                    Next
                    ' Slots 2, 5, 8, 11, 14 and 17 are dropped here, and SetElec recomputes each
                    ' as the sum of the two before it. A read followed by a write keeps the same
                    ' 12 values.
                    RetuenValue.ElecDX(0) = dnBufer(0)
                    RetuenValue.ElecDX(1) = dnBufer(1)
                    RetuenValue.ElecDX(2) = dnBufer(3)
                    RetuenValue.ElecDX(3) = dnBufer(4)
                    RetuenValue.ElecDX(4) = dnBufer(6)
                    RetuenValue.ElecDX(5) = dnBufer(7)
                    RetuenValue.ElecDX(6) = dnBufer(9)
                    RetuenValue.ElecDX(7) = dnBufer(10)
                    RetuenValue.ElecDX(8) = dnBufer(12)
                    RetuenValue.ElecDX(9) = dnBufer(13)
                    RetuenValue.ElecDX(10) = dnBufer(15)
                    RetuenValue.ElecDX(11) = dnBufer(16)
                End If

            ElseIf Data(1) = &H10 Then
                ' Write acknowledgements echo the start register, and that register picks
                ' DataType. Any register not listed, including 0100 and 0102 from SetJDQFun, ends
                ' up as setElec.
                str1 = Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
                Select Case str1
                    Case "0004"
                        RetuenValue.DataType = CommandType.SetAddrBtl
                    Case "0005"
                        RetuenValue.DataType = CommandType.SetUbb
                    Case "000B"
                        RetuenValue.DataType = CommandType.SetI
                    Case "0007"
                        RetuenValue.DataType = CommandType.SetCXFX
                    Case "0104", "010A"
                        RetuenValue.DataType = CommandType.SetJDQ
                    Case "0111"
                        RetuenValue.DataType = CommandType.SetWarnData


                    Case Else
                        RetuenValue.DataType = CommandType.setElec
                End Select
                Return RetuenValue
            ElseIf Data(1) = &HF4 Then '设置能耗
                str1 = Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
                RetuenValue.DataType = CommandType.setElec
                Return RetuenValue
            Else
                ' Any other function code returns Nothing, including replies with the high bit of
                ' the function code set, so callers must check for Nothing.
                Return Nothing
            End If

            Return RetuenValue
        Else
            ' Nothing is also returned when LocalData.JudgeCheck rejects the frame.
            Return Nothing
        End If
    End Function
End Class
