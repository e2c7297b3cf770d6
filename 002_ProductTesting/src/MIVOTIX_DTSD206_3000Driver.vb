''' <summary>
''' Builds Modbus RTU-style request frames for a three-phase power meter and turns the meter's
''' replies into ModuleValue objects. The read builders set the address, function code 3, a start
''' register and a register count (both high byte first), then append the 16-bit value from CRC with
''' its low-order byte first. The write builders use function 16 with a data block. DealData checks
''' a reply with LocalData.JudgeCheck and branches on the function code; for reads it then branches
''' on the reply length, which is 5 plus twice the register count, so a builder's register count
''' decides which length case handles its reply. Where one length can mean several things, DealData
''' reads the shared LocalData.CommandName, which the caller must set before parsing and which many
''' branches clear. Scaled readings come back as ValueHsh entries joined as value, unit and parse
''' time, and several replies also fill DNArr with the bare values.
''' </summary>
Public Class MIVOTIX_DTSD206_3000Driver
    ''' <summary>
    ''' Plain data holder. DealData fills it from one reply, and SetPara, SetTimeRate and SetDN read
    ''' it when building write frames. Which fields mean anything depends on DataType; fields a
    ''' branch does not touch keep their defaults.
    ''' </summary>
    Public Class ModuleValue
        Public Length As Long
        Public ModBtl As String         '仪表波特率
        Public ModSetting As String     '仪表通信设置
        Public Addr As Integer
        ''' <summary>
        ''' Defaults that stay until a reply overwrites them. The search branch of DealData sets U0
        ''' from bytes 5–6 and I0 from bytes 7–8 divided by 10. SetPara sends I0 multiplied by 10.
        ''' </summary>
        Public U0 As Integer = 250
        Public I0 As Integer = 5
        ''' <summary>
        ''' SetPara sends Ubb and Ibb as 16-bit big-endian registers, and DealData reads them back
        ''' from both the parameter reply and the search reply. Values above 65535 overflow the byte
        ''' assignment in SetPara.
        ''' </summary>
        Public Ubb As Integer = 1
        Public Ibb As Integer = 1
        Public Btl As String
        Public Verfy As String
        ''' <summary>
        ''' Set only by the search branch: the model text when the first reply register reads 0166
        ''' in hex, otherwise a row of asterisks.
        ''' </summary>
        Public ModType As String = ""
        ''' <summary>
        ''' Identifies the DealData branch that produced this object. The enum starts at 1, so a
        ''' value of 0 means the reply matched no branch that sets it, for example an unknown length
        ''' or an unmatched CommandName.
        ''' </summary>
        Public DataType As CommandType
        ''' <summary>
        ''' Holds the local clock at parse time, formatted as yyyy-MM-dd HH:mm:ss, not a time sent
        ''' by the meter. It is appended as the last field of most ValueHsh entries.
        ''' </summary>
        Public GatherTime As String                                 ' 仪表采集时间

        ''' <summary>
        ''' Keys are the display names DealData adds, and each value is a comma-joined string of
        ''' reading, unit and GatherTime; the unit is empty for power factors and timestamps. SetDN
        ''' reads the same dictionary in enumeration order as the list of values to write.
        ''' </summary>
        Public ValueHsh As Dictionary(Of String, String)
        ''' <summary>
        ''' Index 0 to 4 stands for the low-four codes 0011 to 0111 of the parameter byte, so the
        ''' code is always BtlIndex plus 3. DealData decodes it that way and SetPara encodes it that
        ''' way.
        ''' </summary>
        Public BtlIndex As Integer   '波特率序号
        ''' <summary>
        ''' Ranges 0 to 3. DealData takes it from the first two characters of the parameter byte's
        ''' Bin text (00, 01, 10, 11), and SetPara writes it back from the last two characters of
        ''' Bin(VerfyIndex).
        ''' </summary>
        Public VerfyIndex As Integer   '校验序号
        ''' <summary>
        ''' 16-bit value in the last parameter register. DealData reads it from bytes 15–16 of the
        ''' 19-byte reply (13–14 in the 17-byte layout), and SetPara writes it high byte first.
        ''' </summary>
        Public MCData As Integer        '脉冲常数
        ''' <summary>
        ''' The three direction flags are True when the matching character of the parameter digit is
        ''' 0. Positions 4, 3 and 2 of ZHuanHuan's text belong to A, B and C, and SetPara builds the
        ''' digit in the same order.
        ''' </summary>
        Public IAfx As Boolean          'A相电流方向
        Public IBfx As Boolean          'B相电流方向
        Public ICfx As Boolean          'C相电流方向
        ''' <summary>
        ''' Six characters, taken from positions 3 to 8 of the text ZHuanHuan gives for the
        ''' parameter byte's two hex digits. SetPara prefixes 00 and converts the eight characters
        ''' back, so it expects exactly six.
        ''' </summary>
        Public ZXStr As String          '中性点开关状态
        ''' <summary>
        ''' Formatted values without unit or time, in the order DealData parsed them, for the
        ''' replies that fill it. The matching ValueHsh entries carry the same numbers with unit and
        ''' time added.
        ''' </summary>
        Public DNArr As New ArrayList   ' 定值ARRAY
        ''' <summary>
        ''' Big-endian 16-bit count from the single register of a 7-byte reply. It is set only when
        ''' CommandName is 读掉电次数.
        ''' </summary>
        Public LostNum As Integer   '掉电次数
        ''' <summary>
        ''' Hour and minute of one tariff period. Both travel as single bytes, so each must stay
        ''' within 0 to 255.
        ''' </summary>
        Public TimeRateHour As Integer
        Public TimeRateMinute As Integer
        ''' <summary>
        ''' Zero-based tariff number. DealData subtracts 1 from the byte the meter returns and
        ''' SetTimeRate adds 1 before sending, so a returned byte of 3 becomes 2 and is written back
        ''' as 3.
        ''' </summary>
        Public TimeRateNum As Integer
        ''' <summary>
        ''' Declared without a type, so it holds Object. The 73-byte branch of DealData stores a
        ''' seven-element Object array here, mixing numbers as text with nested String arrays.
        ''' </summary>
        Public ReadString

    End Class
    ''' <summary>
    ''' DealData sets DataType to one of these members. Read members mark parsed read replies; Set
    ''' members mark recognised write echoes, from function 16 or from the &amp;H6C reply form.
    ''' </summary>
    Public Enum CommandType
        SearchData = 1
        ReadDcs = 2     '读实时数据
        ReadElec = 3    '读电能量
        ReadDCSSJ = 4    '读实时数据
        ReadElecSJ = 5   '读电能
        ReadSJEelcZHYG = 6
        ReadSJElecZXYG = 7
        ReadSJElecFXYG = 8
        ReadSJElecZHWG1 = 9
        ReadSJElecZHWG2 = 10
        ReadSJElec4XX = 11
        ReadSJElecWG = 12
        ReadSJElecYG = 13
        ReadPara = 14
        SetPara = 15
        SetSJEelcZHYG = 16
        SetSJElecZXYG = 17
        SetSJElecFXYG = 18
        SetSJElecZHWG1 = 19
        SetSJElecZHWG2 = 20
        SetSJElec4XX = 21
        SetSJElecWG = 22
        SetSJElecYG = 23
        ReadLostNum = 24
        ReadSJ = 25
        ReadXB1 = 26
        ReadXB2 = 27
        ReadHis_FH = 28
        ReadHis_FHXB = 29
        ReadHis_DayDJ = 30
        ReadHis_DayJS = 31
        ReadHis_DSDJ = 32
        ReadHis_SSDJ = 33
        ReadHis_ZDDJ = 34
        ReadHis_SJ = 35
        SetSJ = 36  '设置事件地址
        ReadZHWG = 37      '读组合无功

        SetZHWG = 38
        ReadTimeRate = 39   '读费率时段
        SetTimeRate = 40

    End Enum
    '搜索单个设备
    Public Function SearchSingleCmd(ByVal Addr As Integer) As Byte()
        ' Reads six registers from register 0. The reply is 5 + 2 × 6 = 17 bytes, which DealData
        ' treats as a search reply (model code, U0, I0, address, Ubb, Ibb) unless CommandName is
        ' 读参数配置.
        Dim SearchCmd() As Byte
        Dim TmpString As String
        ReDim SearchCmd(5)

        ' Addr becomes the first frame byte, so values outside 0 to 255 raise an overflow on this
        ' assignment.
        SearchCmd(0) = Addr
        ' Function code 3, with start register 0 in bytes 2–3 and register count 6 in bytes 4–5,
        ' both high byte first.
        SearchCmd(1) = &H3
        SearchCmd(2) = &H0
        SearchCmd(3) = &H0
        SearchCmd(4) = &H0
        SearchCmd(5) = &H6

        Dim System172 As Long
        ' CRC runs over the six-byte array before it is extended. Computing it after the ReDim
        ' would fold the two empty trailing bytes into the value.
        System172 = CRC(SearchCmd)
        ' Hex gives no leading zeros, so the value is padded to four digits: &H3C becomes 003C.
        ' The first digit pair then goes to B1 and the second to B2.
        TmpString = Right("0000" & Hex(System172), 4)
        Dim B1 As Byte
        Dim B2 As Byte
        B1 = Val("&H" & TmpString.Substring(0, 2)) '低B1
        B2 = Val("&H" & TmpString.Substring(2, 2)) '高B1
        ' Preserve keeps the six request bytes and adds two slots for the check value, giving an
        ' eight-byte frame.
        ReDim Preserve SearchCmd(7)
        ' B2, the second digit pair, is stored first. For a value written as 1A2B the frame
        ' therefore ends &H2B, &H1A, low-order byte leading.
        SearchCmd(6) = B2
        SearchCmd(7) = B1
        Return SearchCmd
    End Function

    ''' <summary>
    ''' Reads 25 (&amp;H19) registers from register &amp;H40. DealData scales the 55-byte reply by
    ''' the U0, I0, Ubb and Ibb it is given.
    ''' </summary>
    Public Function ReadData(ByVal Addr As Integer) As Byte()
        Dim SearchCmd() As Byte
        Dim TmpString As String
        ReDim SearchCmd(5)

        SearchCmd(0) = Addr
        SearchCmd(1) = &H3
        SearchCmd(2) = &H0
        SearchCmd(3) = &H40
        SearchCmd(4) = &H0
        SearchCmd(5) = &H19

        Dim System172 As Long
        System172 = CRC(SearchCmd)
        TmpString = Right("0000" & Hex(System172), 4)
        Dim B1 As Byte
        Dim B2 As Byte
        B1 = Val("&H" & TmpString.Substring(0, 2)) '低B1
        B2 = Val("&H" & TmpString.Substring(2, 2)) '高B1
        ReDim Preserve SearchCmd(7)
        SearchCmd(6) = B2
        SearchCmd(7) = B1
        Return SearchCmd
    End Function
    ''' <summary>
    ''' No return type is declared, so the Byte array comes back as Object. Reads 99 (&amp;H63)
    ''' registers from &amp;H100; the 203-byte reply holds six total-distortion values and three
    ''' series of 31 harmonic values.
    ''' </summary>
    Public Function ReadXB1(Addr As Integer)
        Dim SearchCmd() As Byte
        Dim TmpString As String
        ReDim SearchCmd(5)

        SearchCmd(0) = Addr
        SearchCmd(1) = &H3
        SearchCmd(2) = &H1
        SearchCmd(3) = &H0
        SearchCmd(4) = &H0
        SearchCmd(5) = &H63

        Dim System172 As Long
        System172 = CRC(SearchCmd)
        TmpString = Right("0000" & Hex(System172), 4)
        Dim B1 As Byte
        Dim B2 As Byte
        B1 = Val("&H" & TmpString.Substring(0, 2)) '低B1
        B2 = Val("&H" & TmpString.Substring(2, 2)) '高B1
        ReDim Preserve SearchCmd(7)
        SearchCmd(6) = B2
        SearchCmd(7) = B1
        Return SearchCmd
    End Function
    ''' <summary>
    ''' Starts where ReadXB1 stops (&amp;H100 + 99 = &amp;H163) and reads 102 (&amp;H66) registers,
    ''' so the reply is 209 bytes and DealData parses it as ReadXB2. Returns Object, like ReadXB1.
    ''' </summary>
    Public Function ReadXB2(Addr As Integer)
        Dim SearchCmd() As Byte
        Dim TmpString As String
        ReDim SearchCmd(5)

        SearchCmd(0) = Addr
        SearchCmd(1) = &H3
        SearchCmd(2) = &H1
        SearchCmd(3) = &H63
        SearchCmd(4) = &H0
        SearchCmd(5) = &H66


        Dim System172 As Long
        System172 = CRC(SearchCmd)
        TmpString = Right("0000" & Hex(System172), 4)
        Dim B1 As Byte
        Dim B2 As Byte
        B1 = Val("&H" & TmpString.Substring(0, 2)) '低B1
        B2 = Val("&H" & TmpString.Substring(2, 2)) '高B1
        ReDim Preserve SearchCmd(7)
        SearchCmd(6) = B2
        SearchCmd(7) = B1
        Return SearchCmd
    End Function
    '读电能量指令
    Public Function ReadElec(ByVal Addr As Integer)
        ' Reads 14 (&HE) registers from &HC. The 33-byte reply carries seven 32-bit energy totals,
        ' which DealData scales by the product of U0, Ubb, I0 and Ibb.
        Dim SearchCmd() As Byte
        Dim TmpString As String
        ReDim SearchCmd(5)

        SearchCmd(0) = Addr
        SearchCmd(1) = &H3
        SearchCmd(2) = &H0
        SearchCmd(3) = &HC
        SearchCmd(4) = &H0
        SearchCmd(5) = &HE

        Dim System172 As Long
        System172 = CRC(SearchCmd)
        TmpString = Right("0000" & Hex(System172), 4)
        Dim B1 As Byte
        Dim B2 As Byte
        B1 = Val("&H" & TmpString.Substring(0, 2)) '低B1
        B2 = Val("&H" & TmpString.Substring(2, 2)) '高B1
        ReDim Preserve SearchCmd(7)
        SearchCmd(6) = B2
        SearchCmd(7) = B1
        Return SearchCmd
    End Function
    ''' <summary>
    ''' Reads the single register at 9, giving a 7-byte reply. DealData fills LostNum only when
    ''' CommandName is 读掉电次数; otherwise it returns an object with DataType 0.
    ''' </summary>
    Public Function ReadLostNum(ByVal Addr As Integer) '读掉电次数指令组帧
        Dim SearchCmd() As Byte
        Dim TmpString As String
        ReDim SearchCmd(5)

        SearchCmd(0) = Addr
        SearchCmd(1) = &H3
        SearchCmd(2) = &H0
        SearchCmd(3) = &H9
        SearchCmd(4) = &H0
        SearchCmd(5) = &H1

        Dim System172 As Long
        System172 = CRC(SearchCmd)
        TmpString = Right("0000" & Hex(System172), 4)
        Dim B1 As Byte
        Dim B2 As Byte
        B1 = Val("&H" & TmpString.Substring(0, 2)) '低B1
        B2 = Val("&H" & TmpString.Substring(2, 2)) '高B1
        ReDim Preserve SearchCmd(7)
        SearchCmd(6) = B2
        SearchCmd(7) = B1
        Return SearchCmd
    End Function
    ''' <summary>
    ''' Reads 34 (&amp;H22) registers from &amp;H200. DealData turns the 73-byte reply into the
    ''' nested ReadString array.
    ''' </summary>
    Public Function ReadSJ(ByVal Addr As Integer)
        Dim SearchCmd() As Byte
        Dim TmpString As String
        ReDim SearchCmd(5)

        SearchCmd(0) = Addr
        SearchCmd(1) = &H3
        SearchCmd(2) = &H2
        SearchCmd(3) = &H0
        SearchCmd(4) = &H0
        SearchCmd(5) = &H22

        Dim System172 As Long
        System172 = CRC(SearchCmd)
        TmpString = Right("0000" & Hex(System172), 4)
        Dim B1 As Byte
        Dim B2 As Byte
        B1 = Val("&H" & TmpString.Substring(0, 2)) '低B1
        B2 = Val("&H" & TmpString.Substring(2, 2)) '高B1
        ReDim Preserve SearchCmd(7)
        SearchCmd(6) = B2
        SearchCmd(7) = B1
        Return SearchCmd
    End Function
    ''' <summary>
    ''' Reads one record of 54 (&amp;H36) registers starting at 4096 + (TmpNum - 1). DealData parses
    ''' the 113-byte reply as ReadHis_FH: a timestamp followed by readings.
    ''' </summary>
    Public Function ReadHistory(ByVal Addr As Integer, ByVal TmpNum As Integer)
        Dim SearchCmd() As Byte
        Dim TmpData1 As Single
        Dim TmpString As String
        Dim System172 As Long
        Dim B1 As Byte
        Dim B2 As Byte

        ReDim SearchCmd(5)
        ' TmpNum counts from 1: TmpNum 1 gives register 4096 (hex 1000) and TmpNum 3 gives 4098
        ' (hex 1002). Hex rounds the Single to a whole number, and Right keeps only four digits,
        ' so TmpNum 61441 or more wraps past hex FFFF back to 0000.
        TmpData1 = 4096 + (TmpNum - 1)
        TmpString = Right("0000" & Hex(TmpData1), 4)
        ' Here B1 takes the first digit pair, the register's high byte, and is stored at index 2.
        ' The start register is thus sent high byte first, while the check value below is sent low
        ' byte first.
        B1 = Val("&H" & TmpString.Substring(0, 2)) '低B1
        B2 = Val("&H" & TmpString.Substring(2, 2)) '高B1

        SearchCmd(0) = Addr
        SearchCmd(1) = &H3
        SearchCmd(2) = B1
        SearchCmd(3) = B2
        SearchCmd(4) = &H0
        SearchCmd(5) = &H36


        ' B1 and B2 are reused for the check value, which is why the register bytes must already
        ' be in the array by this point.
        System172 = CRC(SearchCmd)
        TmpString = Right("0000" & Hex(System172), 4)
        B1 = Val("&H" & TmpString.Substring(0, 2)) '低B1
        B2 = Val("&H" & TmpString.Substring(2, 2)) '高B1
        ReDim Preserve SearchCmd(7)
        SearchCmd(6) = B2
        SearchCmd(7) = B1
        Return SearchCmd
    End Function
    ''' <summary>
    ''' General form of the record reads: start register TmpStartAddr + (TmpNum - 1) and a register
    ''' count of TmpNum2. A count of 101 gives a 207-byte reply, which DealData parses as a
    ''' frozen-data record named by CommandName.
    ''' </summary>
    Public Function ReadHistory_DayDJ(ByVal Addr As Integer, ByVal TmpStartAddr As Integer, ByVal TmpNum As Integer, ByVal TmpNum2 As Integer)
        Dim SearchCmd() As Byte
        Dim TmpData1 As Single
        Dim TmpString As String
        Dim System172 As Long
        Dim B1 As Byte
        Dim B2 As Byte

        ReDim SearchCmd(5)
        ' For example, TmpStartAddr 8192 and TmpNum 2 give 8193, hex 2001, so bytes 2–3 become
        ' &H20, &H01. The four-digit Right limits the register to 16 bits, as in ReadHistory.
        TmpData1 = TmpStartAddr + (TmpNum - 1)
        TmpString = Right("0000" & Hex(TmpData1), 4)
        B1 = Val("&H" & TmpString.Substring(0, 2)) '低B1
        B2 = Val("&H" & TmpString.Substring(2, 2)) '高B1

        SearchCmd(0) = Addr
        SearchCmd(1) = &H3
        SearchCmd(2) = B1
        SearchCmd(3) = B2
        SearchCmd(4) = &H0
        ' Only the low count byte is set and byte 4 stays 0, so TmpNum2 must be 0 to 255; larger
        ' values overflow on this assignment.
        SearchCmd(5) = TmpNum2
        System172 = CRC(SearchCmd)
        TmpString = Right("0000" & Hex(System172), 4)
        B1 = Val("&H" & TmpString.Substring(0, 2)) '低B1
        B2 = Val("&H" & TmpString.Substring(2, 2)) '高B1
        ReDim Preserve SearchCmd(7)
        SearchCmd(6) = B2
        SearchCmd(7) = B1
        Return SearchCmd
    End Function
    ''' <summary>
    ''' Reads a harmonic record of 126 (&amp;H7E) registers from 5376 + (TmpNum - 1). The reply is 5
    ''' + 252 = 257 bytes, parsed as ReadHis_FHXB.
    ''' </summary>
    Public Function ReadHistory_XB(ByVal Addr As Integer, ByVal TmpNum As Integer)
        Dim SearchCmd() As Byte
        Dim TmpData1 As Single
        Dim TmpString As String
        Dim System172 As Long
        Dim B1 As Byte
        Dim B2 As Byte

        ReDim SearchCmd(5)
        ' 5376 is hex 1500, so TmpNum 1 addresses 1500 and TmpNum 2 addresses 1501; the same
        ' four-digit wrap as ReadHistory applies.
        TmpData1 = 5376 + (TmpNum - 1)
        TmpString = Right("0000" & Hex(TmpData1), 4)
        B1 = Val("&H" & TmpString.Substring(0, 2)) '低B1
        B2 = Val("&H" & TmpString.Substring(2, 2)) '高B1

        SearchCmd(0) = Addr
        SearchCmd(1) = &H3
        SearchCmd(2) = B1
        SearchCmd(3) = B2
        SearchCmd(4) = &H0
        SearchCmd(5) = &H7E


        System172 = CRC(SearchCmd)
        TmpString = Right("0000" & Hex(System172), 4)
        B1 = Val("&H" & TmpString.Substring(0, 2)) '低B1
        B2 = Val("&H" & TmpString.Substring(2, 2)) '高B1
        ReDim Preserve SearchCmd(7)
        SearchCmd(6) = B2
        SearchCmd(7) = B1
        Return SearchCmd
    End Function
    '读实时数据指令
    Public Function ReadDataSJ(ByVal Addr As Integer)
        ' Reads 38 (&H26) registers from &H6C. DealData reports the 81-byte reply with fixed
        ' divisors only: voltages in tenths, currents and powers in thousandths, with no U0 or I0
        ' scaling.
        Dim SearchCmd() As Byte
        Dim TmpString As String
        ReDim SearchCmd(5)

        SearchCmd(0) = Addr
        SearchCmd(1) = &H3
        SearchCmd(2) = &H0
        SearchCmd(3) = &H6C
        SearchCmd(4) = &H0
        SearchCmd(5) = &H26
        Dim System172 As Long
        System172 = CRC(SearchCmd)
        TmpString = Right("0000" & Hex(System172), 4)
        Dim B1 As Byte
        Dim B2 As Byte
        B1 = Val("&H" & TmpString.Substring(0, 2)) '低B1
        B2 = Val("&H" & TmpString.Substring(2, 2)) '高B1
        ReDim Preserve SearchCmd(7)
        SearchCmd(6) = B2
        SearchCmd(7) = B1
        Return SearchCmd
    End Function
    ''' <summary>
    ''' Reads 10 registers from &amp;HA0 + 10 × Index: one five-value energy block, a total and four
    ''' tariffs. Every such reply is 25 bytes, so DealData needs CommandName to tell the blocks
    ''' apart. Index 0 to 4 yields &amp;HA0, &amp;HAA, &amp;HB4, &amp;HBE and &amp;HC8, the same
    ''' registers SetDN writes and the &amp;H6C reply reports.
    ''' </summary>
    Public Function ReadElecSJ(ByVal Addr As Integer, ByVal Index As Integer) '读事件电能指令组帧
        Dim SearchCmd() As Byte
        Dim TmpString As String
        ReDim SearchCmd(5)

        SearchCmd(0) = Addr
        SearchCmd(1) = &H3
        SearchCmd(2) = &H0
        ' Index 10 or more pushes the sum past 255 (&HA0 + 100 = 260) and the byte assignment
        ' overflows; so does any Index below -16.
        SearchCmd(3) = &HA0 + 10 * Index
        SearchCmd(4) = &H0
        SearchCmd(5) = &HA

        Dim System172 As Long
        System172 = CRC(SearchCmd)
        TmpString = Right("0000" & Hex(System172), 4)
        Dim B1 As Byte
        Dim B2 As Byte
        B1 = Val("&H" & TmpString.Substring(0, 2)) '低B1
        B2 = Val("&H" & TmpString.Substring(2, 2)) '高B1
        ReDim Preserve SearchCmd(7)
        SearchCmd(6) = B2
        SearchCmd(7) = B1
        Return SearchCmd
    End Function
    ''' <summary>
    ''' Reads 8 registers from &amp;HD2: four 32-bit quadrant totals. DealData parses the 21-byte
    ''' reply as ReadSJElec4XX whatever CommandName holds.
    ''' </summary>
    Public Function ReadElecSJ4xx(ByVal Addr As Integer)
        Dim SearchCmd() As Byte
        Dim TmpString As String
        ReDim SearchCmd(5)

        SearchCmd(0) = Addr
        SearchCmd(1) = &H3
        SearchCmd(2) = &H0
        SearchCmd(3) = &HD2
        SearchCmd(4) = &H0
        SearchCmd(5) = &H8

        Dim System172 As Long
        System172 = CRC(SearchCmd)
        TmpString = Right("0000" & Hex(System172), 4)
        Dim B1 As Byte
        Dim B2 As Byte
        B1 = Val("&H" & TmpString.Substring(0, 2)) '低B1
        B2 = Val("&H" & TmpString.Substring(2, 2)) '高B1
        ReDim Preserve SearchCmd(7)
        SearchCmd(6) = B2
        SearchCmd(7) = B1
        Return SearchCmd
    End Function
    ''' <summary>
    ''' Reads 4 registers from &amp;HDA: two 32-bit totals. DealData parses the 13-byte reply as
    ''' ReadSJElecWG.
    ''' </summary>
    Public Function ReadElecSJWG(ByVal Addr As Integer) '读事件电能指令组帧
        Dim SearchCmd() As Byte
        Dim TmpString As String
        ReDim SearchCmd(5)

        SearchCmd(0) = Addr
        SearchCmd(1) = &H3
        SearchCmd(2) = &H0
        SearchCmd(3) = &HDA
        SearchCmd(4) = &H0
        SearchCmd(5) = &H4

        Dim System172 As Long
        System172 = CRC(SearchCmd)
        TmpString = Right("0000" & Hex(System172), 4)
        Dim B1 As Byte
        Dim B2 As Byte
        B1 = Val("&H" & TmpString.Substring(0, 2)) '低B1
        B2 = Val("&H" & TmpString.Substring(2, 2)) '高B1
        ReDim Preserve SearchCmd(7)
        SearchCmd(6) = B2
        SearchCmd(7) = B1
        Return SearchCmd
    End Function

    ''' <summary>
    ''' Reads 12 registers from &amp;HDE: six per-phase 32-bit values. DealData parses the 29-byte
    ''' reply as ReadSJElecYG whenever CommandName is anything other than 读组合无功电能.
    ''' </summary>
    Public Function ReadElecSJYG(ByVal Addr As Integer) '读事件电能指令组帧
        Dim SearchCmd() As Byte
        Dim TmpString As String
        ReDim SearchCmd(5)

        SearchCmd(0) = Addr
        SearchCmd(1) = &H3
        SearchCmd(2) = &H0
        SearchCmd(3) = &HDE
        SearchCmd(4) = &H0
        SearchCmd(5) = &HC

        Dim System172 As Long
        System172 = CRC(SearchCmd)
        TmpString = Right("0000" & Hex(System172), 4)
        Dim B1 As Byte
        Dim B2 As Byte
        B1 = Val("&H" & TmpString.Substring(0, 2)) '低B1
        B2 = Val("&H" & TmpString.Substring(2, 2)) '高B1
        ReDim Preserve SearchCmd(7)
        SearchCmd(6) = B2
        SearchCmd(7) = B1
        Return SearchCmd
    End Function

    ''' <summary>
    ''' Reads 12 registers from &amp;HEA. Its reply is also 29 bytes, so DealData parses it as
    ''' ReadZHWG only if CommandName is 读组合无功电能 when it arrives.
    ''' </summary>
    Public Function ReadElecZHWG(ByVal Addr As Integer) '读组合无功指令组帧
        Dim SearchCmd() As Byte
        Dim TmpString As String
        ReDim SearchCmd(5)

        SearchCmd(0) = Addr
        SearchCmd(1) = &H3
        SearchCmd(2) = &H0
        SearchCmd(3) = &HEA
        SearchCmd(4) = &H0
        SearchCmd(5) = &HC

        Dim System172 As Long
        System172 = CRC(SearchCmd)
        TmpString = Right("0000" & Hex(System172), 4)
        Dim B1 As Byte
        Dim B2 As Byte
        B1 = Val("&H" & TmpString.Substring(0, 2)) '低B1
        B2 = Val("&H" & TmpString.Substring(2, 2)) '高B1
        ReDim Preserve SearchCmd(7)
        SearchCmd(6) = B2
        SearchCmd(7) = B1
        Return SearchCmd
    End Function

    ''' <summary>
    ''' Overload without Index. It reads 86 (&amp;H56) registers from &amp;HA0 up to &amp;HF5,
    ''' covering in one reply the blocks the calls above read separately, from &amp;HA0 through
    ''' &amp;HEA + 12. DealData parses the 177-byte reply as ReadElecSJ.
    ''' </summary>
    Public Function ReadElecSJ(ByVal Addr As Integer)
        Dim SearchCmd() As Byte
        Dim TmpString As String
        ReDim SearchCmd(5)

        SearchCmd(0) = Addr
        SearchCmd(1) = &H3
        SearchCmd(2) = &H0
        SearchCmd(3) = &HA0
        SearchCmd(4) = &H0
        SearchCmd(5) = &H56

        Dim System172 As Long
        System172 = CRC(SearchCmd)
        TmpString = Right("0000" & Hex(System172), 4)
        Dim B1 As Byte
        Dim B2 As Byte
        B1 = Val("&H" & TmpString.Substring(0, 2)) '低B1
        B2 = Val("&H" & TmpString.Substring(2, 2)) '高B1
        ReDim Preserve SearchCmd(7)
        SearchCmd(6) = B2
        SearchCmd(7) = B1
        Return SearchCmd
    End Function
    ''读参数
    Public Function ReadPara(ByVal Addr As Integer)
        ' Reads the seven parameter registers 2 to 8 that SetPara writes. DealData parses the
        ' 19-byte reply as ReadPara only if CommandName is 读参数配置 when it arrives.
        Dim SearchCmd() As Byte
        Dim TmpString As String
        ReDim SearchCmd(5)

        SearchCmd(0) = Addr
        SearchCmd(1) = &H3
        SearchCmd(2) = &H0
        SearchCmd(3) = &H2
        SearchCmd(4) = &H0
        SearchCmd(5) = &H7

        Dim System172 As Long
        System172 = CRC(SearchCmd)
        TmpString = Right("0000" & Hex(System172), 4)
        Dim B1 As Byte
        Dim B2 As Byte
        B1 = Val("&H" & TmpString.Substring(0, 2)) '低B1
        B2 = Val("&H" & TmpString.Substring(2, 2)) '高B1
        ReDim Preserve SearchCmd(7)
        SearchCmd(6) = B2
        SearchCmd(7) = B1
        Return SearchCmd
    End Function
    '设置参数
    Public Function SetPara(ByVal Addr As Integer, ByVal Mv As ModuleValue)
        ' Writes registers 2 to 8 with function 16: seven registers, byte count 14, and fourteen
        ' data bytes at indexes 7 to 20. The layout matches the one the 19-byte ReadPara reply is
        ' decoded from, so a read-back yields the same fields. The meter's echo names register
        ' 0002, which DealData maps to SetPara.
        Dim SearchCmd() As Byte
        Dim TmpString As String
        ' 21 bytes before the check value; the array grows to 23 after it.
        ReDim SearchCmd(20)

        SearchCmd(0) = Addr
        SearchCmd(1) = &H10
        SearchCmd(2) = &H0
        SearchCmd(3) = &H2
        SearchCmd(4) = &H0
        SearchCmd(5) = &H7
        ' Byte count 14 is seven registers of two bytes each.
        SearchCmd(6) = &HE
        ' Register 2 holds I0 in tenths, high byte first: I0 = 5 gives 50, sent as 0, 50. DealData
        ' divides by 10 when reading it back.
        SearchCmd(7) = Val(Mv.I0 * 10) \ 256
        SearchCmd(8) = Val(Mv.I0 * 10) Mod 256
        ' The new address goes in the high byte of register 3; the coded verify and baud settings
        ' go in its low byte.
        SearchCmd(9) = Mv.Addr

        ' The last two characters of Bin(VerfyIndex), followed by 00, are converted by BCDToHex
        ' into the high digit. DealData reads those two characters back as the first two of this
        ' byte's Bin text.
        TmpString = Right(LocalData.Bin(Mv.VerfyIndex, ""), 2) & "00"
        TmpString = LocalData.BCDToHex(TmpString)
        ' The low digit is BtlIndex + 3 written as text: BtlIndex 2 gives 5, which DealData
        ' matches as 0101 and maps back to 2. BtlIndex above 6 makes this two characters, and the
        ' byte value becomes too large.
        TmpString = TmpString & Trim(Str(Mv.BtlIndex + 3))
        ' The trailing & makes Val read the hex text as a Long; anything over 255 overflows when
        ' stored in the byte.
        SearchCmd(10) = Val("&H" & TmpString & "&")

        ' Registers 4 and 5 carry Ubb and Ibb as 16-bit big-endian values.
        SearchCmd(11) = Val(Mv.Ubb) \ 256
        SearchCmd(12) = Val(Mv.Ubb) Mod 256
        SearchCmd(13) = Val(Mv.Ibb) \ 256
        SearchCmd(14) = Val(Mv.Ibb) Mod 256
        ' Builds a four-character digit. A's character is added first, B and C are prefixed in
        ' turn, and a leading 0 follows, giving 0, C, B, A. True writes 0, so all three True gives
        ' 0000 and only A False gives 0001. DealData reads positions 4, 3 and 2 back as A, B and
        ' C.
        TmpString = ""
        If Mv.IAfx = True Then
            TmpString = TmpString & "0"
        Else
            TmpString = TmpString & "1"
        End If
        If Mv.IBfx = True Then
            TmpString = "0" & TmpString
        Else
            TmpString = "1" & TmpString
        End If
        If Mv.ICfx = True Then
            TmpString = "0" & TmpString
        Else
            TmpString = "1" & TmpString
        End If
        ' The leading 0 completes four characters; DealData never reads this first position back.
        TmpString = "0" & TmpString
        TmpString = LocalData.BCDToHex(TmpString)
        ' Register 6 carries a fixed &H32 high byte and the direction digit in its low byte.
        ' DealData does not read the high byte back.
        SearchCmd(15) = &H32
        SearchCmd(16) = Val("&H" & TmpString & "&")
        ' Register 7 has a zero high byte and the coded ZXStr in its low byte.
        SearchCmd(17) = &H0
        TmpString = ""
        ' Prefixing 00 to the six-character ZXStr gives eight characters. Each four-character half
        ' goes through BCDToHex to form one hex digit of the byte. This mirrors DealData, which
        ' expands the two digits and keeps characters 3 to 8.
        TmpString = "00" & Mv.ZXStr
        TmpString = LocalData.BCDToHex(Left(TmpString, 4)) & LocalData.BCDToHex(Right(TmpString, 4))
        SearchCmd(18) = Val("&H" & TmpString & "&")
        ' Register 8 is MCData, high byte first; a value above 65535 overflows the first byte.
        SearchCmd(19) = Mv.MCData \ 256
        SearchCmd(20) = Mv.MCData Mod 256

        Dim System172 As Long
        ' The check value covers all 21 bytes and is computed before the array is extended.
        System172 = CRC(SearchCmd)

        TmpString = Right("0000" & Hex(System172), 4)
        Dim B1 As Byte
        Dim B2 As Byte
        B1 = Val("&H" & TmpString.Substring(0, 2)) '低B1
        B2 = Val("&H" & TmpString.Substring(2, 2)) '高B1
        ' Adds the two check bytes, low-order first as in the read builders, for a 23-byte frame.
        ReDim Preserve SearchCmd(22)
        SearchCmd(21) = B2
        SearchCmd(22) = B1
        Return SearchCmd
    End Function
    '电能量设置
    ''' <summary>
    ''' Tariff period Index (0 to 13): two registers from 928 + 2 * Index (hour, minute, 0, tariff + 1),
    ''' as the DTSD209 driver reads and writes them.
    ''' </summary>
    Public Function ReadTimeRate(ByVal Addr As Integer, ByVal Index As Integer) As Byte()

        ' Builds one tariff-period read of two registers at 928 + 2 × Index. DealData parses the
        ' 9-byte reply as ReadTimeRate only if CommandName is 读费率时段.
        Dim ReturnData() As Byte

        ReDim ReturnData(5)

        ReturnData(0) = Addr
        ReturnData(1) = &H3
        ' The address goes through hex text. Index 5 gives 938, hex 3AA, padded to 03AA. The
        ' strings &H03 and &HAA are then converted to the bytes 3 and 170 by the language's
        ' string-to-number conversion, which accepts the &H prefix.
        ReturnData(2) = "&H" & Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right("000" & Hex(928 + Index * 2), 4), 2)
        ReturnData(3) = "&H" & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Right("000" & Hex(928 + Index * 2), 4), 2)
        ReturnData(4) = &H0
        ' Count 2, so the reply is 5 + 4 = 9 bytes, the length DealData handles as a tariff
        ' period.
        ReturnData(5) = &H2

        Dim crc_value As Long

        ' LocalData.CRC runs over the six bytes before the ReDim, as in the other builders.
        crc_value = LocalData.CRC(ReturnData)

        Dim scrc As String
        scrc = Microsoft.VisualBasic.Right("0000" & Hex(crc_value), 4)

        Dim CL As Byte, CH As Byte

        ' CL takes the first digit pair and CH the second. CH is stored first, so the low-order
        ' byte leads, as in the other frames.
        CL = Val("&H" & scrc.Substring(0, 2))

        CH = Val("&H" & scrc.Substring(2, 2))

        ReDim Preserve ReturnData(7)
        ReturnData(6) = CH
        ReturnData(7) = CL

        Return ReturnData

    End Function

    ''' <summary>
    ''' Writes one tariff period with function 16: two registers at 928 + 2 × Index, byte count 4,
    ''' and four data bytes, 13 bytes with the check value. Index 0 to 13 gives registers 03A0 to
    ''' 03BA, the addresses DealData maps to SetTimeRate when the echo returns.
    ''' </summary>
    Public Function SetTimeRate(ByVal Addr As Integer, ByVal Mv As ModuleValue, ByVal Index As Integer)

        Dim ReturnData() As Byte

        ReDim ReturnData(10)

        ReturnData(0) = Addr
        ReturnData(1) = &H10
        ReturnData(2) = "&H" & Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right("000" & Hex(928 + Index * 2), 4), 2)
        ReturnData(3) = "&H" & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Right("000" & Hex(928 + Index * 2), 4), 2)
        ReturnData(4) = &H0
        ReturnData(5) = &H2

        ' Byte count 4 is two registers of two bytes each.
        ReturnData(6) = &H4

        ' Hour and minute go in as raw bytes, so values outside 0 to 255 overflow here.
        ReturnData(7) = Mv.TimeRateHour
        ReturnData(8) = Mv.TimeRateMinute
        ReturnData(9) = &H0
        ' The zero-based TimeRateNum is sent plus 1, the inverse of DealData's subtraction on
        ' read.
        ReturnData(10) = Mv.TimeRateNum + 1

        Dim crc_value As Long

        crc_value = LocalData.CRC(ReturnData)

        Dim scrc As String
        scrc = Microsoft.VisualBasic.Right("0000" & Hex(crc_value), 4)

        Dim CL As Byte, CH As Byte

        CL = Val("&H" & scrc.Substring(0, 2))

        CH = Val("&H" & scrc.Substring(2, 2))

        ' The frame grows from 11 to 13 bytes; the check value was computed over the first 11.
        ReDim Preserve ReturnData(12)
        ReturnData(11) = CH
        ReturnData(12) = CL

        Return ReturnData

    End Function

    ''' <summary>
    ''' Builds an energy-block write from Mv.ValueHsh. The frame is three fixed leading bytes, the
    ''' address, function 16, the block's start register, register and byte counts, then four bytes
    ''' per dictionary value from index 10, and a check value over the whole frame. Index picks the
    ''' same block registers the block readers use, and DealData recognises the reply in its
    ''' &amp;H6C branch.
    ''' </summary>
    Public Function SetDN(ByVal Addr As Integer, ByVal Mv As ModuleValue, ByVal Index As Integer)
        Dim SearchCmd() As Byte
        Dim TmpString As String
        Dim TmpData() As Double

        With Mv.ValueHsh
            ' The frame is Count × 4 + 10 bytes before the check value. Its size follows the
            ' dictionary, not the register count chosen below, so the entry count must fit the
            ' block.
            ReDim SearchCmd(.Count * 4 - 1 + 10)
            ' Three fixed bytes come before the address, so the address sits at index 3 and the
            ' function code at index 4, one place later than in the frames above.
            SearchCmd(0) = &H44
            SearchCmd(1) = &H4C
            SearchCmd(2) = &H53
            SearchCmd(3) = Addr
            SearchCmd(4) = 16
            SearchCmd(5) = 0
            ' Register and byte counts per block: Index 0 to 4 write 10 registers (5 values) at
            ' &HA0 + 10 × Index; 5 writes 8 at &HD2 (4 values); 6 writes 4 at &HDA (2 values); 7
            ' and 8 write 12 at &HDE and &HEA (6 values). Any other Index leaves bytes 6 to 9 at
            ' 0.
            If Index >= 0 And Index <= 4 Then
                SearchCmd(6) = &HA0 + 10 * Index
                SearchCmd(7) = 0
                SearchCmd(8) = 10
                SearchCmd(9) = 20
            ElseIf Index = 5 Then
                SearchCmd(6) = &HD2
                SearchCmd(7) = 0
                SearchCmd(8) = 8
                SearchCmd(9) = 16
            ElseIf Index = 6 Then
                SearchCmd(6) = &HDA
                SearchCmd(7) = 0
                SearchCmd(8) = 4
                SearchCmd(9) = 8
            ElseIf Index = 7 Then
                SearchCmd(6) = &HDE
                SearchCmd(7) = 0
                SearchCmd(8) = 12
                SearchCmd(9) = 24
            ElseIf Index = 8 Then
                SearchCmd(6) = &HEA
                SearchCmd(7) = 0
                SearchCmd(8) = 12
                SearchCmd(9) = 24
            End If


            ' TmpData holds one number per dictionary entry; StData holds four hex-byte strings
            ' per entry.
            ReDim TmpData(.Count - 1)
            TmpString = ""
            Dim StData(.Count * 4 - 1) As Object
            ' Entries are taken by position in the dictionary's enumeration order, so the caller
            ' must add them in register order. The key text decides the conversion.
            For Iindex = 0 To .Count - 1
                ' Keys beginning with 组合 may be negative: negative values go through
                ' LocalData.FBMDATA4 with the raw value, and non-negative ones are scaled by 100.
                ' Other keys are sent as the absolute value times 100, so 12.34 gives 1234.
                If Left(.Keys(Iindex).ToString.Trim, 2) = "组合" Then
                    If Val(.Values(Iindex)) < 0 Then
                        TmpData(Iindex) = Math.Abs(.Values(Iindex) * 100)
                        TmpData(Iindex) = LocalData.FBMDATA4(.Values(Iindex))
                    Else
                        TmpData(Iindex) = .Values(Iindex) * 100
                    End If
                Else
                    TmpData(Iindex) = Math.Abs(.Values(Iindex) * 100)
                End If
                ' Qhex's text is padded to at least eight characters and cut to the last eight, so
                ' each value contributes exactly four bytes. Longer text loses its leading
                ' characters.
                TmpString = TmpString & Right("00000000" & LocalData.Qhex(TmpData(Iindex)), 8)
            Next
            ' Splits the joined text into two-character pieces, each prefixed with &H. For
            ' example, 000004D2 yields &H00, &H00, &H04, &HD2, most significant first.
            For Iindex = 0 To .Count * 4 - 1
                StData(Iindex) = "&H" & Mid(TmpString, 2 * Iindex + 1, 2)
            Next
            ' Copies the pieces in after the ten header bytes; each &H string is converted to a
            ' byte on assignment.
            For Iindex = 0 To UBound(StData)
                SearchCmd(10 + Iindex) = StData(Iindex)
            Next
            Dim System172 As Long
            ' The check value covers the three leading bytes as well as the rest of the frame.
            System172 = CRC(SearchCmd)
            TmpString = Right("0000" & Hex(System172), 4)
            Dim B1 As Byte
            Dim B2 As Byte
            B1 = Val("&H" & TmpString.Substring(0, 2)) '低B1
            B2 = Val("&H" & TmpString.Substring(2, 2)) '高B1
            ' Extends by two, so the new last index is Count × 4 + 11 and the check value sits
            ' directly after the data, low-order byte first.
            ReDim Preserve SearchCmd(.Count * 4 - 1 + 12)
            SearchCmd(.Count * 4 - 1 + 11) = B2
            SearchCmd(.Count * 4 - 1 + 12) = B1
        End With
        Return SearchCmd
    End Function
    '解析数据
    Public Function DealData(ByVal Data() As Byte, ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        ' Parses one reply frame into a new ModuleValue. U0, I0, Ubb and Ibb are scale factors for
        ' the replies that report raw ratios: lengths 55, 33 and 113, and the power and demand
        ' fields of 207. The other replies use fixed divisors. Returns Nothing when the check
        ' fails or the function code is not handled; otherwise DataType tells which branch ran.
        Dim tmpMv As New ModuleValue
        Dim tmpHsh As New Dictionary(Of String, String)
        ' tmpDB is 1, but as a Double it makes each product it leads evaluate in floating point.
        ' That way tmpDB * Data(3) * &H1000000 cannot overflow the Integer range for bytes of &H80
        ' and above. Changing tmpDB would also scale the bytes passed through CByte below and
        ' could overflow them.
        Dim tmpDB As Double = 1
        Dim tmpVal1 As Double = 0
        Dim tmpVal2 As Double = 0
        Dim tmpVal3 As Double = 0
        Dim tmpValue As String = ""
        Dim tmpValue1 As String = ""
        Dim tmpValue2 As String = ""
        Dim tmpValue3 As String = ""
        Dim tmpValue4 As String = ""
        Dim tmpValue5 As Double
        Dim tmpArr As New ArrayList
        Dim tmpstr As String = ""
        Dim i, n As Integer

        tmpDB = 1   '数据倍率

        ' Nothing is parsed unless LocalData.JudgeCheck accepts the whole frame; a rejected frame
        ' falls through to the final Return Nothing.
        If LocalData.JudgeCheck(Data) = True Then
            ' Byte 1 is the function code: 3 for register reads, &H10 for write echoes, and &H6C
            ' for the reply form that names SetDN's block registers. Any other code returns
            ' Nothing.
            Select Case Data(1)
                Case &H3
                    ' A read reply is address, function, byte count, 2 × N data bytes and two
                    ' check bytes, so its length is 5 + 2N; 25 registers give 55. Where one length
                    ' can come from several requests, CommandName decides which layout applies.
                    Select Case Data.Length
                        ' One register. Without CommandName 读掉电次数 the object keeps DataType 0 and
                        ' reaches the common tail with empty collections.
                        Case 7
                            If LocalData.CommandName = "读掉电次数" Then
                                tmpMv.DataType = CommandType.ReadLostNum
                                tmpMv.LostNum = Data(3) * 256 + Data(4)
                            End If
                        ' One tariff period (ReadTimeRate): hour, minute, 0, tariff number + 1.
                        Case 9
                            ' Data(5) is the zero byte and is skipped. A Data(6) of 1 gives
                            ' TimeRateNum 0.
                            If LocalData.CommandName = "读费率时段" Then
                                tmpMv.DataType = CommandType.ReadTimeRate
                                tmpMv.TimeRateHour = Data(3)
                                tmpMv.TimeRateMinute = Data(4)
                                tmpMv.TimeRateNum = Data(6) - 1
                            End If
                            ' Returns before the common tail, so ValueHsh stays Nothing, DNArr
                            ' stays the empty list created with the object, and CommandName is
                            ' left set.
                            Return tmpMv
                        ' Six registers. This is either the parameter block without its leading I0
                        ' register, so every offset is two less than in the 19-byte case, or the
                        ' search reply built by SearchSingleCmd.
                        Case 17
                            If LocalData.CommandName = "读参数配置" Then
                                ' Cleared here, so the next reply of this length reads as a search
                                ' reply unless the caller sets the name again.
                                LocalData.CommandName = ""
                                tmpMv.DataType = CommandType.ReadPara
                                tmpMv.Addr = Data(3)
                                '校验及波特率解析
                                tmpValue = Right(LocalData.Bin(Data(4), ""), 8)
                                ' Bin's text for the byte is cut to eight characters. Its first
                                ' two select VerfyIndex and its last four the baud code; codes
                                ' outside 0011 to 0111 leave BtlIndex at 0.
                                Select Case Left(tmpValue, 2)
                                    Case "00"
                                        tmpMv.VerfyIndex = 0
                                    Case "01"
                                        tmpMv.VerfyIndex = 1
                                    Case "10"
                                        tmpMv.VerfyIndex = 2
                                    Case "11"
                                        tmpMv.VerfyIndex = 3
                                End Select

                                Select Case Right(tmpValue, 4)
                                    Case "0011"
                                        tmpMv.BtlIndex = 0
                                    Case "0100"
                                        tmpMv.BtlIndex = 1
                                    Case "0101"
                                        tmpMv.BtlIndex = 2
                                    Case "0110"
                                        tmpMv.BtlIndex = 3
                                    Case "0111"
                                        tmpMv.BtlIndex = 4
                                End Select
                                ' Ubb, Ibb and MCData are 16-bit big-endian. Data(9) and Data(11),
                                ' the fixed high bytes SetPara writes, are not read; Data(10) and
                                ' Data(12) hold the direction digit and ZXStr.
                                tmpMv.Ubb = tmpDB * Data(5) * 256 + Data(6)
                                tmpMv.Ibb = tmpDB * Data(7) * 256 + Data(8)
                                tmpMv.MCData = tmpDB * Data(13) * 256 + Data(14)
                                ' Only the low hex digit of Data(10) is kept, and ZHuanHuan's text
                                ' for it supplies the three direction flags.
                                tmpValue = Right("0" & Hex(Data(10)), 1)
                                tmpValue = LocalData.ZHuanHuan(Right(tmpValue, 1))
                                If Mid(tmpValue, 4, 1) = "0" Then
                                    tmpMv.IAfx = True
                                Else
                                    tmpMv.IAfx = False
                                End If
                                If Mid(tmpValue, 3, 1) = "0" Then
                                    tmpMv.IBfx = True
                                Else
                                    tmpMv.IBfx = False
                                End If
                                If Mid(tmpValue, 2, 1) = "0" Then
                                    tmpMv.ICfx = True
                                Else
                                    tmpMv.ICfx = False
                                End If
                                ' Both hex digits of Data(12) are expanded and joined. The loop
                                ' keeps characters 3 to 8, dropping the first two, which SetPara
                                ' fills with 00.
                                tmpValue = Right("00" & Hex(Data(12)), 2)
                                tmpValue = LocalData.ZHuanHuan(Left(tmpValue, 1)) & LocalData.ZHuanHuan(Right(tmpValue, 1))
                                tmpMv.ZXStr = ""
                                For i = 0 To 5
                                    tmpMv.ZXStr = tmpMv.ZXStr & Mid(tmpValue, 3 + i, 1)
                                Next
                            Else
                                ' Any other CommandName, including an empty one, makes this a
                                ' search reply; CommandName is not cleared on this path.
                                tmpMv.DataType = CommandType.SearchData
                                tmpMv.Addr = Data(9)
                                ' The first register as four hex digits: bytes &H01 and &H66 give
                                ' 0166. The one-character pad with Right yields two digits per
                                ' byte.
                                tmpValue = Right("0" & Hex(Data(3)), 2) & Right("0" & Hex(Data(4)), 2)
                                Select Case tmpValue
                                    Case "0166"
                                        tmpMv.ModType = "MIVOTIX-DTSD206-3000"
                                    Case Else
                                        tmpMv.ModType = "******"
                                End Select
                                ' U0 is the raw 16-bit register. I0 arrives in tenths, so 50 gives
                                ' 5.
                                tmpMv.U0 = tmpDB * Data(5) * 256 + Data(6)
                                ' I0 is an Integer field, so a fractional result is rounded on
                                ' assignment, with halves going to the even neighbour: 45 gives
                                ' 4.5, stored as 4.
                                tmpMv.I0 = (tmpDB * Data(7) * 256 + Data(8)) / 10
                                tmpMv.Ubb = tmpDB * Data(11) * 256 + Data(12)
                                tmpMv.Ibb = tmpDB * Data(13) * 256 + Data(14)
                                ' Baud and port settings are copied from LocalData, not parsed
                                ' from the reply.
                                tmpMv.Btl = LocalData.P_BTL
                                tmpMv.ModSetting = LocalData.ComSettings
                            End If
                            ' Returns before the common tail, so ValueHsh is Nothing for both the
                            ' parameter result and the search result.
                            Return tmpMv
                        ' Seven registers: either the full parameter block ReadPara requests, or
                        ' an event record when CommandName is 事件记录. Both checks run in sequence,
                        ' but the first clears CommandName, so at most one applies.
                        Case 19
                            If LocalData.CommandName = "读参数配置" Then
                                LocalData.CommandName = ""
                                tmpMv.DataType = CommandType.ReadPara
                                ' Register 2 in tenths, rounded into the Integer field as in the
                                ' search reply.
                                tmpMv.I0 = (tmpDB * Data(3) * 256 + Data(4)) / 10
                                tmpMv.Addr = Data(5)
                                tmpValue = Right(LocalData.Bin(Data(6), ""), 8)
                                Select Case Left(tmpValue, 2)
                                    Case "00"
                                        tmpMv.VerfyIndex = 0
                                    Case "01"
                                        tmpMv.VerfyIndex = 1
                                    Case "10"
                                        tmpMv.VerfyIndex = 2
                                    Case "11"
                                        tmpMv.VerfyIndex = 3
                                End Select

                                Select Case Right(tmpValue, 4)
                                    Case "0011"
                                        tmpMv.BtlIndex = 0
                                    Case "0100"
                                        tmpMv.BtlIndex = 1
                                    Case "0101"
                                        tmpMv.BtlIndex = 2
                                    Case "0110"
                                        tmpMv.BtlIndex = 3
                                    Case "0111"
                                        tmpMv.BtlIndex = 4
                                End Select
                                tmpMv.Ubb = tmpDB * Data(7) * 256 + Data(8)
                                tmpMv.Ibb = tmpDB * Data(9) * 256 + Data(10)
                                ' Data(11) and Data(13) are the fixed high bytes SetPara writes
                                ' (&H32 and 0) and are not read.
                                tmpMv.MCData = tmpDB * Data(15) * 256 + Data(16)

                                ' Direction flags come from the low hex digit of Data(12), in the
                                ' same positions as the 17-byte case.
                                tmpValue = Right("0" & Hex(Data(12)), 1)
                                tmpValue = LocalData.ZHuanHuan(Right(tmpValue, 1))
                                If Mid(tmpValue, 4, 1) = "0" Then
                                    tmpMv.IAfx = True
                                Else
                                    tmpMv.IAfx = False
                                End If
                                If Mid(tmpValue, 3, 1) = "0" Then
                                    tmpMv.IBfx = True
                                Else
                                    tmpMv.IBfx = False
                                End If
                                If Mid(tmpValue, 2, 1) = "0" Then
                                    tmpMv.ICfx = True
                                Else
                                    tmpMv.ICfx = False
                                End If
                                tmpValue = Right("00" & Hex(Data(14)), 2)
                                tmpValue = LocalData.ZHuanHuan(Left(tmpValue, 1)) & LocalData.ZHuanHuan(Right(tmpValue, 1))
                                tmpMv.ZXStr = ""
                                For i = 0 To 5
                                    tmpMv.ZXStr = tmpMv.ZXStr & Mid(tmpValue, 3 + i, 1)
                                Next
                            End If

                            ' A parameter reply never reaches this branch, because that branch
                            ' cleared CommandName. CommandName is not cleared here.
                            If LocalData.CommandName = "事件记录" Then
                                tmpMv.DataType = CommandType.ReadHis_SJ
                                tmpMv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                ' Bytes 3 to 8 are printed as two hex digits each into a
                                ' year-month-day hour:minute:00 text. It reads as decimal only
                                ' when every nibble is 0 to 9: &H23 prints 23, but &H1F prints 1F.
                                tmpValue = Right("00" & Hex(Data(3)), 2) & Right("00" & Hex(Data(4)), 2) & "-" & Right("00" & Hex(Data(5)), 2) & "-" & Right("00" & Hex(Data(6)), 2)
                                tmpValue = tmpValue & " " & Right("00" & Hex(Data(7)), 2) & ":" & Right("00" & Hex(Data(8)), 2) & ":00"
                                tmpArr.Add(tmpValue)
                                ' The event-time entry holds the meter's time, the parse time and
                                ' a trailing full-width comma.
                                tmpHsh.Add("事件时间", tmpValue & "," & tmpMv.GatherTime & "，")

                                ' Builds a 29-character alarm text from Data(8), Data(7), Data(10)
                                ' and Data(9), in that order. Each byte's two hex digits are
                                ' expanded by ZHuanHuan and read from character 8 down to 1, so
                                ' the last character of each byte's text comes first.
                                tmpValue = Right("00" & Hex(Data(8)), 2)
                                tmpValue = LocalData.ZHuanHuan(Mid(tmpValue, 1, 1)) & LocalData.ZHuanHuan(Mid(tmpValue, 2, 1))
                                For i = 8 To 1 Step -1
                                    tmpstr = tmpstr & Mid(tmpValue, i, 1)
                                Next
                                tmpValue = Right("00" & Hex(Data(7)), 2)
                                tmpValue = LocalData.ZHuanHuan(Mid(tmpValue, 1, 1)) & LocalData.ZHuanHuan(Mid(tmpValue, 2, 1))
                                For i = 8 To 1 Step -1
                                    tmpstr = tmpstr & Mid(tmpValue, i, 1)
                                Next
                                tmpValue = Right("00" & Hex(Data(10)), 2)
                                tmpValue = LocalData.ZHuanHuan(Mid(tmpValue, 1, 1)) & LocalData.ZHuanHuan(Mid(tmpValue, 2, 1))
                                For i = 8 To 1 Step -1
                                    tmpstr = tmpstr & Mid(tmpValue, i, 1)
                                Next
                                tmpValue = Right("00" & Hex(Data(9)), 2)
                                tmpValue = LocalData.ZHuanHuan(Mid(tmpValue, 1, 1)) & LocalData.ZHuanHuan(Mid(tmpValue, 2, 1))
                                ' From Data(9) only characters 8 to 4 are taken, five in all,
                                ' bringing the total to 8 + 8 + 8 + 5 = 29, one per event name
                                ' below.
                                For i = 8 To 4 Step -1
                                    tmpstr = tmpstr & Mid(tmpValue, i, 1)
                                Next

                                tmpValue = tmpstr

                                ' The same process over Data(12), Data(11), Data(14) and Data(13)
                                ' builds the 29-character change text.
                                tmpstr = ""
                                tmpValue1 = Right("00" & Hex(Data(12)), 2)
                                tmpValue1 = LocalData.ZHuanHuan(Mid(tmpValue1, 1, 1)) & LocalData.ZHuanHuan(Mid(tmpValue1, 2, 1))
                                For i = 8 To 1 Step -1
                                    tmpstr = tmpstr & Mid(tmpValue1, i, 1)
                                Next
                                tmpValue1 = Right("00" & Hex(Data(11)), 2)
                                tmpValue1 = LocalData.ZHuanHuan(Mid(tmpValue1, 1, 1)) & LocalData.ZHuanHuan(Mid(tmpValue1, 2, 1))
                                For i = 8 To 1 Step -1
                                    tmpstr = tmpstr & Mid(tmpValue1, i, 1)
                                Next
                                tmpValue1 = Right("00" & Hex(Data(14)), 2)
                                tmpValue1 = LocalData.ZHuanHuan(Mid(tmpValue1, 1, 1)) & LocalData.ZHuanHuan(Mid(tmpValue1, 2, 1))
                                For i = 8 To 1 Step -1
                                    tmpstr = tmpstr & Mid(tmpValue1, i, 1)
                                Next
                                tmpValue1 = Right("00" & Hex(Data(13)), 2)
                                tmpValue1 = LocalData.ZHuanHuan(Mid(tmpValue1, 1, 1)) & LocalData.ZHuanHuan(Mid(tmpValue1, 2, 1))
                                For i = 8 To 4 Step -1
                                    tmpstr = tmpstr & Mid(tmpValue1, i, 1)
                                Next
                                tmpValue1 = tmpstr
                                ' Position i of the two texts belongs to the i-th name. A 1 means
                                ' 报警 or 变位 and anything else 正常 or 未变; each entry is stored as
                                ' alarm state, then change state.
                                For i = 1 To 29
                                    If Mid(tmpValue, i, 1) = "1" Then
                                        tmpValue2 = "报警"
                                    Else
                                        tmpValue2 = "正常"
                                    End If
                                    If Mid(tmpValue1, i, 1) = "1" Then
                                        tmpValue3 = "变位"
                                    Else
                                        tmpValue3 = "未变"
                                    End If
                                    ' Names are fixed by position, and the position comes from the
                                    ' byte order above, so the two must change together.
                                    Select Case i
                                        Case 1
                                            tmpValue4 = "A相电压越上限"
                                        Case 2
                                            tmpValue4 = "A相电压越下限"
                                        Case 3
                                            tmpValue4 = "B相电压越上限"
                                        Case 4
                                            tmpValue4 = "B相电压越下限"
                                        Case 5
                                            tmpValue4 = "C相电压越上限"
                                        Case 6
                                            tmpValue4 = "C相电压越下限"
                                        Case 7
                                            tmpValue4 = "A相电流越上限"
                                        Case 8
                                            tmpValue4 = "B相电流越上限"
                                        Case 9
                                            tmpValue4 = "C相电流越上限"
                                        Case 10
                                            tmpValue4 = "A相电压总谐波越上限"
                                        Case 11
                                            tmpValue4 = "B相电压总谐波越上限"
                                        Case 12
                                            tmpValue4 = "C相电压总谐波越上限"
                                        Case 13
                                            tmpValue4 = "A相电流总谐波越上限"
                                        Case 14
                                            tmpValue4 = "B相电流总谐波越上限"
                                        Case 15
                                            tmpValue4 = "C相电流总谐波越上限"
                                        Case 16
                                            tmpValue4 = "电压不平衡越上限"
                                        Case 17
                                            tmpValue4 = "电流不平衡越上限"
                                        Case 18
                                            tmpValue4 = "总功率因数越限"
                                        Case 19
                                            tmpValue4 = "A相功率因数越限"
                                        Case 20
                                            tmpValue4 = "B相功率因数越限"
                                        Case 21
                                            tmpValue4 = "C相功率因数越限"
                                        Case 22
                                            tmpValue4 = "A相断相"
                                        Case 23
                                            tmpValue4 = "B相断相"
                                        Case 24
                                            tmpValue4 = "C相断相"
                                        Case 25
                                            tmpValue4 = "全失压报警"
                                        Case 26
                                            tmpValue4 = "全失流报警"
                                        Case 27
                                            tmpValue4 = "上电"
                                        Case 28
                                            tmpValue4 = "掉电"
                                        Case 29
                                            tmpValue4 = "电量清零"
                                    End Select
                                    ' Add throws on a duplicate key. The 29 names are distinct,
                                    ' and 事件时间 is added once before the loop.
                                    tmpHsh.Add(tmpValue4, tmpValue2 & "," & tmpValue3)
                                Next i
                            End If
                        ' Reply to ReadData. Raw values are ratios in ten-thousandths of U0·Ubb,
                        ' I0·Ibb or their product, taken from the arguments.
                        Case 55
                            tmpMv.DataType = CommandType.ReadDcs
                            tmpMv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            ' tmpVal1 scales voltages, tmpVal2 scales currents, and tmpVal3 scales
                            ' powers.
                            tmpVal1 = tmpDB * U0 * Ubb
                            tmpVal2 = tmpDB * I0 * Ibb
                            tmpVal3 = tmpDB * U0 * Ubb * I0 * Ibb
                            ' Bytes &H27, &H10 make 10000; with U0 250 and Ubb 1 this gives 10000
                            ' × 250 / 10000 = 250.000 V.
                            tmpValue = Format(tmpDB * (tmpDB * Data(3) * 256 + Data(4)) * tmpVal1 / 10000, "#0.000")
                            tmpValue = tmpValue & ",V," & tmpMv.GatherTime
                            tmpHsh.Add("A相电压", tmpValue)
                            tmpValue = Format(tmpDB * (tmpDB * Data(5) * 256 + Data(6)) * tmpVal1 / 10000, "#0.000")
                            tmpValue = tmpValue & ",V," & tmpMv.GatherTime
                            tmpHsh.Add("B相电压", tmpValue)
                            tmpValue = Format(tmpDB * (tmpDB * Data(7) * 256 + Data(8)) * tmpVal1 / 10000, "#0.000")
                            tmpValue = tmpValue & ",V," & tmpMv.GatherTime
                            tmpHsh.Add("C相电压", tmpValue)

                            tmpValue = Format(tmpDB * (tmpDB * Data(9) * 256 + Data(10)) * tmpVal2 / 10000, "#0.000")
                            tmpValue = tmpValue & ",A," & tmpMv.GatherTime
                            tmpHsh.Add("A相电流", tmpValue)
                            tmpValue = Format(tmpDB * (tmpDB * Data(11) * 256 + Data(12)) * tmpVal2 / 10000, "#0.000")
                            tmpValue = tmpValue & ",A," & tmpMv.GatherTime
                            tmpHsh.Add("B相电流", tmpValue)
                            tmpValue = Format(tmpDB * (tmpDB * Data(13) * 256 + Data(14)) * tmpVal2 / 10000, "#0.000")
                            tmpValue = tmpValue & ",A," & tmpMv.GatherTime
                            tmpHsh.Add("C相电流", tmpValue)

                            ' Totals use three times the per-phase scale. A raw 10000 with U0 250,
                            ' I0 5 and both ratios 1 gives 10000 × 3 × 1250 / 10000 / 1000 = 3.750
                            ' kW. These two bytes go through LocalData.BM.
                            tmpValue = Format(tmpDB * LocalData.BM(Data(15), Data(16)) * 3 * tmpVal3 / 10000 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kW," & tmpMv.GatherTime
                            tmpHsh.Add("总有功功率", tmpValue)
                            tmpValue = Format(tmpDB * (LocalData.BM(Data(17), Data(18)) * 3 * tmpVal3) / 10000 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kvar," & tmpMv.GatherTime
                            tmpHsh.Add("总无功功率", tmpValue)
                            ' Total apparent power is combined directly from its two bytes, while
                            ' active and reactive totals pass through LocalData.BM.
                            tmpValue = Format(tmpDB * (tmpDB * Data(19) * 256 + Data(20)) * 3 * tmpVal3 / 10000 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kVA," & tmpMv.GatherTime
                            tmpHsh.Add("总视在功率", tmpValue)
                            ' Power factor is the BM value divided by 10000, with no ratio scaling
                            ' and an empty unit field.
                            tmpValue = Format(tmpDB * LocalData.BM(Data(21), Data(22)) / 10000, "#0.000")
                            tmpValue = tmpValue & ",," & tmpMv.GatherTime
                            tmpHsh.Add("总功率因数", tmpValue)
                            ' Frequency is in hundredths: 5000 gives 50.000 Hz.
                            tmpValue = Format(tmpDB * (tmpDB * Data(23) * 256 + Data(24)) / 100, "#0.000")
                            tmpValue = tmpValue & ",Hz," & tmpMv.GatherTime
                            tmpHsh.Add("频率", tmpValue)

                            ' Phase powers drop the factor 3 used for the totals.
                            tmpValue = Format(tmpDB * (LocalData.BM(Data(25), Data(26))) * tmpVal3 / 10000 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kW," & tmpMv.GatherTime
                            tmpHsh.Add("A相有功功率", tmpValue)
                            tmpValue = Format(tmpDB * (LocalData.BM(Data(27), Data(28))) * tmpVal3 / 10000 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kW," & tmpMv.GatherTime
                            tmpHsh.Add("B相有功功率", tmpValue)
                            tmpValue = Format(tmpDB * (LocalData.BM(Data(29), Data(30))) * tmpVal3 / 10000 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kW," & tmpMv.GatherTime
                            tmpHsh.Add("C相有功功率", tmpValue)

                            tmpValue = Format(tmpDB * (LocalData.BM(Data(31), Data(32))) * tmpVal3 / 10000 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kvar," & tmpMv.GatherTime
                            tmpHsh.Add("A相无功功率", tmpValue)
                            tmpValue = Format(tmpDB * (LocalData.BM(Data(33), Data(34))) * tmpVal3 / 10000 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kvar," & tmpMv.GatherTime
                            tmpHsh.Add("B相无功功率", tmpValue)
                            tmpValue = Format(tmpDB * (LocalData.BM(Data(35), Data(36))) * tmpVal3 / 10000 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kvar," & tmpMv.GatherTime
                            tmpHsh.Add("C相无功功率", tmpValue)

                            tmpValue = Format(tmpDB * (tmpDB * Data(37) * 256 + Data(38)) * tmpVal3 / 10000 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kVA," & tmpMv.GatherTime
                            tmpHsh.Add("A相视在功率", tmpValue)
                            tmpValue = Format(tmpDB * (tmpDB * Data(39) * 256 + Data(40)) * tmpVal3 / 10000 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kVA," & tmpMv.GatherTime
                            tmpHsh.Add("B相视在功率", tmpValue)
                            tmpValue = Format(tmpDB * (tmpDB * Data(41) * 256 + Data(42)) * tmpVal3 / 10000 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kVA," & tmpMv.GatherTime
                            tmpHsh.Add("C相视在功率", tmpValue)

                            ' Phase power factors use the same ten-thousandths scale as the total.
                            tmpValue = Format(tmpDB * LocalData.BM(Data(43), Data(44)) / 10000, "#0.000")
                            tmpValue = tmpValue & ",," & tmpMv.GatherTime
                            tmpHsh.Add("A相功率因数", tmpValue)

                            tmpValue = Format(tmpDB * LocalData.BM(Data(45), Data(46)) / 10000, "#0.000")
                            tmpValue = tmpValue & ",," & tmpMv.GatherTime
                            tmpHsh.Add("B相功率因数", tmpValue)

                            tmpValue = Format(tmpDB * LocalData.BM(Data(47), Data(48)) / 10000, "#0.000")
                            tmpValue = tmpValue & ",," & tmpMv.GatherTime
                            tmpHsh.Add("C相功率因数", tmpValue)

                            ' Unbalance values are hundredths of a percent: 150 gives 1.500.
                            tmpValue = Format(tmpDB * (LocalData.BM(Data(49), Data(50))) / 100, "#0.000")
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("电压不平衡度", tmpValue)

                            tmpValue = Format(tmpDB * (LocalData.BM(Data(51), Data(52))) / 100, "#0.000")
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("电流不平衡度", tmpValue)
                            tmpMv.ValueHsh = tmpHsh
                        ' Reply to ReadElec: seven 32-bit big-endian counts from Data(3) to
                        ' Data(30), scaled by the product U0·Ubb·I0·Ibb.
                        Case 33
                            tmpMv.DataType = CommandType.ReadElec
                            tmpMv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            tmpVal3 = tmpDB * U0 * Ubb * I0 * Ibb

                            ' The four bytes are combined most significant first; the leading
                            ' tmpDB keeps the arithmetic in Double.
                            tmpValue5 = tmpDB * Data(3) * &H1000000 + tmpDB * Data(4) * &H10000 + tmpDB * Data(5) * &H100 + tmpDB * Data(6)
                            ' Active energy divides by 18000000. With a scale of 1250, a count of
                            ' 14400 gives 14400 × 1250 / 18000000 = 1.0000 kWh.
                            tmpValue = Format(tmpDB * tmpValue5 * tmpVal3 / 18000000, "#0.0000")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                            tmpHsh.Add("正向有功总电能", tmpValue)

                            tmpValue5 = tmpDB * Data(7) * &H1000000 + tmpDB * Data(8) * &H10000 + tmpDB * Data(9) * &H100 + tmpDB * Data(10)
                            tmpValue = Format(tmpDB * tmpValue5 * tmpVal3 / 18000000, "#0.0000")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                            tmpHsh.Add("反向有功总电能", tmpValue)

                            tmpValue5 = tmpDB * Data(11) * &H1000000 + tmpDB * Data(12) * &H10000 + tmpDB * Data(13) * &H100 + tmpDB * Data(14)
                            ' Reactive energy divides by 10800000 instead: 8640 × 1250 / 10800000
                            ' = 1.0000 kvarh.
                            tmpValue = Format(tmpDB * tmpValue5 * tmpVal3 / 10800000, "#0.0000")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                            tmpHsh.Add("正向无功总电能", tmpValue)

                            tmpValue5 = tmpDB * Data(15) * &H1000000 + tmpDB * Data(16) * &H10000 + tmpDB * Data(17) * &H100 + tmpDB * Data(18)
                            tmpValue = Format(tmpDB * tmpValue5 * tmpVal3 / 10800000, "#0.0000")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                            tmpHsh.Add("反向无功总电能", tmpValue)


                            tmpValue5 = tmpDB * Data(19) * &H1000000 + tmpDB * Data(20) * &H10000 + tmpDB * Data(21) * &H100 + tmpDB * Data(22)
                            tmpValue = Format(tmpDB * tmpValue5 * tmpVal3 / 18000000, "#0.0000")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                            tmpHsh.Add("组合有功总电能", tmpValue)

                            tmpValue5 = tmpDB * Data(23) * &H1000000 + tmpDB * Data(24) * &H10000 + tmpDB * Data(25) * &H100 + tmpDB * Data(26)
                            tmpValue = Format(tmpDB * tmpValue5 * tmpVal3 / 10800000, "#0.0000")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                            tmpHsh.Add("组合无功1总电能", tmpValue)

                            tmpValue5 = tmpDB * Data(27) * &H1000000 + tmpDB * Data(28) * &H10000 + tmpDB * Data(29) * &H100 + tmpDB * Data(30)
                            tmpValue = Format(tmpDB * tmpValue5 * tmpVal3 / 10800000, "#0.0000")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                            tmpHsh.Add("组合无功2总电能", tmpValue)
                            tmpMv.ValueHsh = tmpHsh
                        ' Twelve registers: ReadElecZHWG when CommandName is 读组合无功电能, otherwise
                        ' ReadElecSJYG. Both branches clear CommandName.
                        Case 29
                            If LocalData.CommandName = "读组合无功电能" Then
                                LocalData.CommandName = ""
                                tmpMv.DataType = CommandType.ReadZHWG
                                tmpMv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                ' Six unsigned 32-bit counts in hundredths of kvarh, with no U0/I0
                                ' scaling: 12345 gives 123.45.
                                tmpValue5 = tmpDB * Data(3) * &H1000000 + tmpDB * Data(4) * &H10000 + tmpDB * Data(5) * &H100 + tmpDB * Data(6)
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)
                                tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                                tmpHsh.Add("A相组合无功1电能", tmpValue)
                                tmpValue5 = tmpDB * Data(7) * &H1000000 + tmpDB * Data(8) * &H10000 + tmpDB * Data(9) * &H100 + tmpDB * Data(10)
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)
                                tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                                tmpHsh.Add("A相组合无功2电能", tmpValue)
                                tmpValue5 = tmpDB * Data(11) * &H1000000 + tmpDB * Data(12) * &H10000 + tmpDB * Data(13) * &H100 + tmpDB * Data(14)
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)
                                tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                                tmpHsh.Add("B相组合无功1电能", tmpValue)
                                tmpValue5 = tmpDB * Data(15) * &H1000000 + tmpDB * Data(16) * &H10000 + tmpDB * Data(17) * &H100 + tmpDB * Data(18)
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)
                                tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                                tmpHsh.Add("B相组合无功2电能", tmpValue)
                                tmpValue5 = tmpDB * Data(19) * &H1000000 + tmpDB * Data(20) * &H10000 + tmpDB * Data(21) * &H100 + tmpDB * Data(22)
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)
                                tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                                tmpHsh.Add("C相组合无功1电能", tmpValue)
                                tmpValue5 = tmpDB * Data(23) * &H1000000 + tmpDB * Data(24) * &H10000 + tmpDB * Data(25) * &H100 + tmpDB * Data(26)
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)
                                tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                                tmpHsh.Add("C相组合无功2电能", tmpValue)
                                ' DNArr gets the six bare values and ValueHsh the same values with
                                ' unit and time, in the same order.
                                tmpMv.DNArr = tmpArr
                                tmpMv.ValueHsh = tmpHsh
                            Else
                                ' Any name other than exactly 读组合无功电能, including an empty one,
                                ' lands here, so the 29-byte reply is read as per-phase active
                                ' energy.
                                LocalData.CommandName = ""
                                tmpMv.DataType = CommandType.ReadSJElecYG
                                tmpMv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                ' Here the four bytes go through LocalData.BMData4 rather than
                                ' direct combination. CByte keeps each argument in byte range only
                                ' while tmpDB is 1.
                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(3)), CByte(tmpDB * Data(4)), CByte(tmpDB * Data(5)), CByte(tmpDB * Data(6)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                tmpHsh.Add("A相正向有功电能", tmpValue)
                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(7)), CByte(tmpDB * Data(8)), CByte(tmpDB * Data(9)), CByte(tmpDB * Data(10)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                tmpHsh.Add("A相反向有功电能", tmpValue)

                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(11)), CByte(tmpDB * Data(12)), CByte(tmpDB * Data(13)), CByte(tmpDB * Data(14)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                tmpHsh.Add("B相正向有功电能", tmpValue)

                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(15)), CByte(tmpDB * Data(16)), CByte(tmpDB * Data(17)), CByte(tmpDB * Data(18)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                tmpHsh.Add("B相反向有功电能", tmpValue)

                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(19)), CByte(tmpDB * Data(20)), CByte(tmpDB * Data(21)), CByte(tmpDB * Data(22)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                tmpHsh.Add("C相正向有功电能", tmpValue)

                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(23)), CByte(tmpDB * Data(24)), CByte(tmpDB * Data(25)), CByte(tmpDB * Data(26)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                tmpHsh.Add("C相反向有功电能", tmpValue)

                                tmpMv.DNArr = tmpArr
                                tmpMv.ValueHsh = tmpHsh
                            End If
                        ' Reply to ReadDataSJ. Values carry fixed decimal scaling and ignore the
                        ' U0, I0, Ubb and Ibb arguments.
                        Case 81
                            tmpMv.DataType = CommandType.ReadDCSSJ
                            tmpMv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            ' Voltages are tenths: 2200 gives 220.00 V.
                            tmpValue5 = tmpDB * Data(3) * 256 + tmpDB * Data(4)
                            tmpValue = Format(tmpDB * tmpValue5 / 10, "#0.00")
                            tmpValue = tmpValue & ",V," & tmpMv.GatherTime
                            tmpHsh.Add("A相电压", tmpValue)

                            tmpValue5 = tmpDB * Data(5) * 256 + tmpDB * Data(6)
                            tmpValue = Format(tmpDB * tmpValue5 / 10, "#0.00")
                            tmpValue = tmpValue & ",V," & tmpMv.GatherTime
                            tmpHsh.Add("B相电压", tmpValue)

                            tmpValue5 = tmpDB * Data(7) * 256 + tmpDB * Data(8)
                            tmpValue = Format(tmpDB * tmpValue5 / 10, "#0.00")
                            tmpValue = tmpValue & ",V," & tmpMv.GatherTime
                            tmpHsh.Add("C相电压", tmpValue)

                            ' Currents and active or reactive powers are four-byte values through
                            ' BMData4 in thousandths: a result of 1500 gives 1.500.
                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(9)), CByte(tmpDB * Data(10)), CByte(tmpDB * Data(11)), CByte(tmpDB * Data(12)))
                            tmpValue = Format(tmpDB * tmpValue5 / 1000, "#0.000")
                            tmpValue = tmpValue & ",A," & tmpMv.GatherTime
                            tmpHsh.Add("A相电流", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(13)), CByte(tmpDB * Data(14)), CByte(tmpDB * Data(15)), CByte(tmpDB * Data(16)))
                            tmpValue = Format(tmpDB * tmpValue5 / 1000, "#0.000")
                            tmpValue = tmpValue & ",A," & tmpMv.GatherTime
                            tmpHsh.Add("B相电流", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(17)), CByte(tmpDB * Data(18)), CByte(tmpDB * Data(19)), CByte(tmpDB * Data(20)))
                            tmpValue = Format(tmpDB * tmpValue5 / 1000, "#0.000")
                            tmpValue = tmpValue & ",A," & tmpMv.GatherTime
                            tmpHsh.Add("C相电流", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(21)), CByte(tmpDB * Data(22)), CByte(tmpDB * Data(23)), CByte(tmpDB * Data(24)))
                            tmpValue = Format(tmpDB * tmpValue5 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kW," & tmpMv.GatherTime
                            tmpHsh.Add("总有功功率", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(25)), CByte(tmpDB * Data(26)), CByte(tmpDB * Data(27)), CByte(tmpDB * Data(28)))
                            tmpValue = Format(tmpDB * tmpValue5 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kvar," & tmpMv.GatherTime
                            tmpHsh.Add("总无功功率", tmpValue)

                            ' Apparent powers are combined directly as unsigned 32-bit values,
                            ' unlike the active and reactive ones.
                            tmpValue5 = tmpDB * Data(29) * &H1000000 + tmpDB * Data(30) * &H10000 + tmpDB * Data(31) * &H100 + tmpDB * Data(32)
                            tmpValue = Format(tmpDB * tmpValue5 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kVA," & tmpMv.GatherTime
                            tmpHsh.Add("总视在功率", tmpValue)

                            ' Power factors pass two bytes through BM and are shown in
                            ' ten-thousandths with four decimals: 9850 gives 0.9850.
                            tmpValue5 = LocalData.BM(CByte(tmpDB * Data(33)), CByte(tmpDB * Data(34)))
                            tmpValue = Format(tmpDB * tmpValue5 / 10000, "#0.0000")
                            tmpValue = tmpValue & ",," & tmpMv.GatherTime
                            tmpHsh.Add("总功率因数", tmpValue)

                            tmpValue5 = tmpDB * Data(35) * 256 + tmpDB * Data(36)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",Hz," & tmpMv.GatherTime
                            tmpHsh.Add("频率", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(37)), CByte(tmpDB * Data(38)), CByte(tmpDB * Data(39)), CByte(tmpDB * Data(40)))
                            tmpValue = Format(tmpDB * tmpValue5 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kW," & tmpMv.GatherTime
                            tmpHsh.Add("A相有功功率", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(41)), CByte(tmpDB * Data(42)), CByte(tmpDB * Data(43)), CByte(tmpDB * Data(44)))
                            tmpValue = Format(tmpDB * tmpValue5 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kW," & tmpMv.GatherTime
                            tmpHsh.Add("B相有功功率", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(45)), CByte(tmpDB * Data(46)), CByte(tmpDB * Data(47)), CByte(tmpDB * Data(48)))
                            tmpValue = Format(tmpDB * tmpValue5 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kW," & tmpMv.GatherTime
                            tmpHsh.Add("C相有功功率", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(49)), CByte(tmpDB * Data(50)), CByte(tmpDB * Data(51)), CByte(tmpDB * Data(52)))
                            tmpValue = Format(tmpDB * (tmpValue5 / 1000), "#0.000")
                            tmpValue = tmpValue & ",kvar," & tmpMv.GatherTime
                            tmpHsh.Add("A相无功功率", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(53)), CByte(tmpDB * Data(54)), CByte(tmpDB * Data(55)), CByte(tmpDB * Data(56)))
                            tmpValue = Format(tmpDB * tmpValue5 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kvar," & tmpMv.GatherTime
                            tmpHsh.Add("B相无功功率", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(57)), CByte(tmpDB * Data(58)), CByte(tmpDB * Data(59)), CByte(tmpDB * Data(60)))
                            tmpValue = Format(tmpDB * tmpValue5 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kvar," & tmpMv.GatherTime

                            tmpHsh.Add("C相无功功率", tmpValue)

                            ' Phase apparent powers, like the total, are unsigned 32-bit values in
                            ' thousandths.
                            tmpValue5 = tmpDB * Data(61) * &H1000000 + tmpDB * Data(62) * &H10000 + tmpDB * Data(63) * &H100 + tmpDB * Data(64)
                            tmpValue = Format(tmpDB * tmpValue5 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kVA," & tmpMv.GatherTime
                            tmpHsh.Add("A相视在功率", tmpValue)

                            tmpValue5 = tmpDB * Data(65) * &H1000000 + tmpDB * Data(66) * &H10000 + tmpDB * Data(67) * &H100 + tmpDB * Data(68)


                            tmpValue = Format(tmpDB * tmpValue5 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kVA," & tmpMv.GatherTime
                            tmpHsh.Add("B相视在功率", tmpValue)

                            tmpValue5 = tmpDB * Data(69) * &H1000000 + tmpDB * Data(70) * &H10000 + tmpDB * Data(71) * &H100 + tmpDB * Data(72)
                            tmpValue = Format(tmpDB * tmpValue5 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kVA," & tmpMv.GatherTime
                            tmpHsh.Add("C相视在功率", tmpValue)

                            tmpValue5 = LocalData.BM(CByte(tmpDB * Data(73)), CByte(tmpDB * Data(74)))
                            tmpValue = Format(tmpDB * tmpValue5 / 10000, "#0.0000")
                            tmpValue = tmpValue & ",," & tmpMv.GatherTime
                            tmpHsh.Add("A相功率因数", tmpValue)

                            tmpValue5 = LocalData.BM(CByte(tmpDB * Data(75)), CByte(tmpDB * Data(76)))
                            tmpValue = Format(tmpDB * tmpValue5 / 10000, "#0.0000")
                            tmpValue = tmpValue & ",," & tmpMv.GatherTime
                            tmpHsh.Add("B相功率因数", tmpValue)

                            tmpValue5 = LocalData.BM(CByte(tmpDB * Data(77)), CByte(tmpDB * Data(78)))
                            tmpValue = Format(tmpDB * tmpValue5 / 10000, "#0.0000")
                            tmpValue = tmpValue & ",," & tmpMv.GatherTime
                            tmpHsh.Add("C相功率因数", tmpValue)
                            tmpMv.ValueHsh = tmpHsh
                        ' Reply to the ReadElecSJ overload without Index: 43 four-byte values from
                        ' Data(3) to Data(174), in the same order as the separate blocks at &HA0
                        ' through &HEA. Every value is in hundredths.
                        Case 177
                            tmpMv.DataType = CommandType.ReadElecSJ
                            tmpMv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            ' Combined and per-phase values go through BMData4; forward, reverse,
                            ' quadrant and reactive totals are combined directly as unsigned.
                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(3)), CByte(tmpDB * Data(4)), CByte(tmpDB * Data(5)), CByte(tmpDB * Data(6)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("组合有功电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(7)), CByte(tmpDB * Data(8)), CByte(tmpDB * Data(9)), CByte(tmpDB * Data(10)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("组合有功费率1电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(11)), CByte(tmpDB * Data(12)), CByte(tmpDB * Data(13)), CByte(tmpDB * Data(14)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("组合有功费率2电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(15)), CByte(tmpDB * Data(16)), CByte(tmpDB * Data(17)), CByte(tmpDB * Data(18)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("组合有功费率3电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(19)), CByte(tmpDB * Data(20)), CByte(tmpDB * Data(21)), CByte(tmpDB * Data(22)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("组合有功费率4电能", tmpValue)

                            ' Forward and reverse active totals and tariffs, Data(23) to Data(62),
                            ' use direct unsigned combination.
                            tmpValue5 = tmpDB * Data(23) * &H1000000 + tmpDB * Data(24) * &H10000 + tmpDB * Data(25) * &H100 + tmpDB * Data(26)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("正向有功电能", tmpValue)

                            tmpValue5 = tmpDB * Data(27) * &H1000000 + tmpDB * Data(28) * &H10000 + tmpDB * Data(29) * &H100 + tmpDB * Data(30)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("正向有功费率1电能", tmpValue)

                            tmpValue5 = tmpDB * Data(31) * &H1000000 + tmpDB * Data(32) * &H10000 + tmpDB * Data(33) * &H100 + tmpDB * Data(34)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("正向有功费率2电能", tmpValue)

                            tmpValue5 = tmpDB * Data(35) * &H1000000 + tmpDB * Data(36) * &H10000 + tmpDB * Data(37) * &H100 + tmpDB * Data(38)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("正向有功费率3电能", tmpValue)

                            tmpValue5 = tmpDB * Data(39) * &H1000000 + tmpDB * Data(40) * &H10000 + tmpDB * Data(41) * &H100 + tmpDB * Data(42)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("正向有功费率4电能", tmpValue)

                            tmpValue5 = tmpDB * Data(43) * &H1000000 + tmpDB * Data(44) * &H10000 + tmpDB * Data(45) * &H100 + tmpDB * Data(46)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("反向有功电能", tmpValue)

                            tmpValue5 = tmpDB * Data(47) * &H1000000 + tmpDB * Data(48) * &H10000 + tmpDB * Data(49) * &H100 + tmpDB * Data(50)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("反向有功费率1电能", tmpValue)

                            tmpValue5 = tmpDB * Data(51) * &H1000000 + tmpDB * Data(52) * &H10000 + tmpDB * Data(53) * &H100 + tmpDB * Data(54)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("反向有功费率2电能", tmpValue)

                            tmpValue5 = tmpDB * Data(55) * &H1000000 + tmpDB * Data(56) * &H10000 + tmpDB * Data(57) * &H100 + tmpDB * Data(58)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("反向有功费率3电能", tmpValue)

                            tmpValue5 = tmpDB * Data(59) * &H1000000 + tmpDB * Data(60) * &H10000 + tmpDB * Data(61) * &H100 + tmpDB * Data(62)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("反向有功费率4电能", tmpValue)


                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(63)), CByte(tmpDB * Data(64)), CByte(tmpDB * Data(65)), CByte(tmpDB * Data(66)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("组合无功1电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(67)), CByte(tmpDB * Data(68)), CByte(tmpDB * Data(69)), CByte(tmpDB * Data(70)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("组合无功1费率1电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(71)), CByte(tmpDB * Data(72)), CByte(tmpDB * Data(73)), CByte(tmpDB * Data(74)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("组合无功1费率2电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(75)), CByte(tmpDB * Data(76)), CByte(tmpDB * Data(77)), CByte(tmpDB * Data(78)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("组合无功1费率3电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(79)), CByte(tmpDB * Data(80)), CByte(tmpDB * Data(81)), CByte(tmpDB * Data(82)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("组合无功1费率4电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(83)), CByte(tmpDB * Data(84)), CByte(tmpDB * Data(85)), CByte(tmpDB * Data(86)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("组合无功2电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(87)), CByte(tmpDB * Data(88)), CByte(tmpDB * Data(89)), CByte(tmpDB * Data(90)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("组合无功2费率1电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(91)), CByte(tmpDB * Data(92)), CByte(tmpDB * Data(93)), CByte(tmpDB * Data(94)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("组合无功2费率2电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(95)), CByte(tmpDB * Data(96)), CByte(tmpDB * Data(97)), CByte(tmpDB * Data(98)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("组合无功2费率3电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(99)), CByte(tmpDB * Data(100)), CByte(tmpDB * Data(101)), CByte(tmpDB * Data(102)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("组合无功2费率4电能", tmpValue)

                            ' Quadrant totals and forward and reverse reactive totals, Data(103)
                            ' to Data(126), follow the same layout as the 21- and 13-byte replies.
                            tmpValue5 = tmpDB * Data(103) * &H1000000 + tmpDB * Data(104) * &H10000 + tmpDB * Data(105) * &H100 + tmpDB * Data(106)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("第1象限无功总电能", tmpValue)

                            tmpValue5 = tmpDB * Data(107) * &H1000000 + tmpDB * Data(108) * &H10000 + tmpDB * Data(109) * &H100 + tmpDB * Data(110)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("第2象限无功总电能", tmpValue)

                            tmpValue5 = tmpDB * Data(111) * &H1000000 + tmpDB * Data(112) * &H10000 + tmpDB * Data(113) * &H100 + tmpDB * Data(114)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("第3象限无功总电能", tmpValue)

                            tmpValue5 = tmpDB * Data(115) * &H1000000 + tmpDB * Data(116) * &H10000 + tmpDB * Data(117) * &H100 + tmpDB * Data(118)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("第4象限无功总电能", tmpValue)

                            tmpValue5 = tmpDB * Data(119) * &H1000000 + tmpDB * Data(120) * &H10000 + tmpDB * Data(121) * &H100 + tmpDB * Data(122)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("正向无功总电能", tmpValue)

                            tmpValue5 = tmpDB * Data(123) * &H1000000 + tmpDB * Data(124) * &H10000 + tmpDB * Data(125) * &H100 + tmpDB * Data(126)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("反向无功总电能", tmpValue)

                            ' Per-phase active energies, Data(127) to Data(150), follow the layout
                            ' of the 29-byte ReadElecSJYG reply.
                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(127)), CByte(tmpDB * Data(128)), CByte(tmpDB * Data(129)), CByte(tmpDB * Data(130)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("A相正向有功电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(131)), CByte(tmpDB * Data(132)), CByte(tmpDB * Data(133)), CByte(tmpDB * Data(134)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("A相反向有功电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(135)), CByte(tmpDB * Data(136)), CByte(tmpDB * Data(137)), CByte(tmpDB * Data(138)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("B相正向有功电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(139)), CByte(tmpDB * Data(140)), CByte(tmpDB * Data(141)), CByte(tmpDB * Data(142)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("B相反向有功电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(143)), CByte(tmpDB * Data(144)), CByte(tmpDB * Data(145)), CByte(tmpDB * Data(146)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("C相正向有功电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(147)), CByte(tmpDB * Data(148)), CByte(tmpDB * Data(149)), CByte(tmpDB * Data(150)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("C相反向有功电能", tmpValue)

                            ' Per-phase combined reactive energies, Data(151) to Data(174), follow
                            ' the layout of the ReadElecZHWG reply.
                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(151)), CByte(tmpDB * Data(152)), CByte(tmpDB * Data(153)), CByte(tmpDB * Data(154)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                            tmpHsh.Add("A相组合无功1电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(155)), CByte(tmpDB * Data(156)), CByte(tmpDB * Data(157)), CByte(tmpDB * Data(158)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                            tmpHsh.Add("A相组合无功2电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(159)), CByte(tmpDB * Data(160)), CByte(tmpDB * Data(161)), CByte(tmpDB * Data(162)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                            tmpHsh.Add("B相组合无功1电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(163)), CByte(tmpDB * Data(164)), CByte(tmpDB * Data(165)), CByte(tmpDB * Data(166)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                            tmpHsh.Add("B相组合无功2电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(167)), CByte(tmpDB * Data(168)), CByte(tmpDB * Data(169)), CByte(tmpDB * Data(170)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                            tmpHsh.Add("C相组合无功1电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(171)), CByte(tmpDB * Data(172)), CByte(tmpDB * Data(173)), CByte(tmpDB * Data(174)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                            tmpHsh.Add("C相组合无功2电能", tmpValue)
                            tmpMv.ValueHsh = tmpHsh

                        ' Reply to ReadElecSJ4xx, matched by length alone: four unsigned quadrant
                        ' totals in hundredths, also listed in DNArr. CommandName is cleared
                        ' whatever it held.
                        Case 21
                            LocalData.CommandName = ""
                            tmpMv.DataType = CommandType.ReadSJElec4XX
                            tmpMv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            tmpValue5 = tmpDB * Data(3) * &H1000000 + tmpDB * Data(4) * &H10000 + tmpDB * Data(5) * &H100 + tmpDB * Data(6)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("第1象限无功总电能", tmpValue)

                            tmpValue5 = tmpDB * Data(7) * &H1000000 + tmpDB * Data(8) * &H10000 + tmpDB * Data(9) * &H100 + tmpDB * Data(10)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue) '第2象限无功总电能

                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("第2象限无功总电能", tmpValue)

                            tmpValue5 = tmpDB * Data(11) * &H1000000 + tmpDB * Data(12) * &H10000 + tmpDB * Data(13) * &H100 + tmpDB * Data(14)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue) '第3象限无功总电能

                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("第3象限无功总电能", tmpValue)

                            tmpValue5 = tmpDB * Data(15) * &H1000000 + tmpDB * Data(16) * &H10000 + tmpDB * Data(17) * &H100 + tmpDB * Data(18)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue) '第4象限无功总电能

                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("第4象限无功总电能", tmpValue)
                            tmpMv.DNArr = tmpArr
                            tmpMv.ValueHsh = tmpHsh

                        ' Reply to ReadElecSJWG: two unsigned totals in hundredths, forward
                        ' reactive then reverse reactive.
                        Case 13
                            LocalData.CommandName = ""
                            tmpMv.DataType = CommandType.ReadSJElecWG
                            tmpMv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            tmpValue5 = tmpDB * Data(3) * &H1000000 + tmpDB * Data(4) * &H10000 + tmpDB * Data(5) * &H100 + tmpDB * Data(6)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("正向无功总电能", tmpValue)

                            tmpValue5 = tmpDB * Data(7) * &H1000000 + tmpDB * Data(8) * &H10000 + tmpDB * Data(9) * &H100 + tmpDB * Data(10)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("反向无功总电能", tmpValue)
                            tmpMv.DNArr = tmpArr
                            tmpMv.ValueHsh = tmpHsh

                        ' Reply to ReadSJ. Nothing is scaled and no dictionary entries are added;
                        ' the parts go into ReadString, and ValueHsh ends up as the empty
                        ' dictionary from the common tail.
                        Case 73
                            LocalData.CommandName = ""
                            tmpMv.DataType = CommandType.ReadSJ
                            Dim tmpSJ(6) As Object
                            Dim tmpSJ1(42) As String
                            Dim tmpSJ2(2), tmpSJ3(2), tmpSJ4(2), tmpSJ5(2) As String

                            ' Element 0 is the first register as a decimal string.
                            tmpSJ(0) = (tmpDB * Data(3) * 256 + Data(4)).ToString
                            ' Fourteen four-byte groups from Data(5) to Data(60). Each gives two
                            ' bytes as hex text without padding (&H05 gives 5) and one 16-bit
                            ' value, stored at tmpSJ1 indexes 1 + 3i to 3 + 3i, so index 0 stays
                            ' Nothing.
                            For i = 0 To 13
                                tmpSJ1(1 + i * 3) = Hex(Data(5 + i * 4)).ToString
                                tmpSJ1(2 + i * 3) = Hex(Data(6 + i * 4)).ToString
                                tmpSJ1(3 + i * 3) = (tmpDB * Data(7 + i * 4) * 256 + Data(8 + i * 4)).ToString
                            Next
                            tmpSJ(1) = tmpSJ1
                            ' After the groups, Data(61) and Data(62) form element 2. The four
                            ' pairs Data(63) to Data(70) fill elements 3 to 6 as two-entry hex
                            ' texts, each leaving index 0 empty.
                            tmpSJ(2) = (tmpDB * Data(61) * 256 + Data(62)).ToString

                            tmpSJ2(1) = Hex(Data(63)).ToString
                            tmpSJ2(2) = Hex(Data(64)).ToString

                            tmpSJ(3) = tmpSJ2

                            tmpSJ3(1) = Hex(Data(65)).ToString
                            tmpSJ3(2) = Hex(Data(66)).ToString

                            tmpSJ(4) = tmpSJ3

                            tmpSJ4(1) = Hex(Data(67)).ToString
                            tmpSJ4(2) = Hex(Data(68)).ToString

                            tmpSJ(5) = tmpSJ4

                            tmpSJ5(1) = Hex(Data(69)).ToString
                            tmpSJ5(2) = Hex(Data(70)).ToString


                            tmpSJ(6) = tmpSJ5

                            ' ReadString is Object, so a reader must cast it to an Object array
                            ' and the nested parts to String arrays.
                            tmpMv.ReadString = tmpSJ
                        ' Ten registers: one of the five ReadElecSJ(Addr, Index) blocks.
                        ' CommandName.Trim picks the block, so CommandName must not be Nothing
                        ' here. An unmatched name leaves DataType 0 with empty results and does
                        ' not clear CommandName.
                        Case 25
                            Select Case (LocalData.CommandName.Trim)
                                ' Combined active values go through BMData4; SetDN sends negative
                                ' 组合 values for this block through FBMDATA4.
                                Case "组合有功电能"
                                    LocalData.CommandName = ""
                                    tmpMv.DataType = CommandType.ReadSJEelcZHYG
                                    tmpMv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                    tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(3)), CByte(tmpDB * Data(4)), CByte(tmpDB * Data(5)), CByte(tmpDB * Data(6)))
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("组合有功电能", tmpValue)

                                    tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(7)), CByte(tmpDB * Data(8)), CByte(tmpDB * Data(9)), CByte(tmpDB * Data(10)))
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("组合有功费率1电能", tmpValue)

                                    tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(11)), CByte(tmpDB * Data(12)), CByte(tmpDB * Data(13)), CByte(tmpDB * Data(14)))
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("组合有功费率2电能", tmpValue)

                                    tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(15)), CByte(tmpDB * Data(16)), CByte(tmpDB * Data(17)), CByte(tmpDB * Data(18)))
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("组合有功费率3电能", tmpValue)

                                    tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(19)), CByte(tmpDB * Data(20)), CByte(tmpDB * Data(21)), CByte(tmpDB * Data(22)))
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("组合有功费率4电能", tmpValue)

                                ' The forward active total and its four tariffs are combined
                                ' directly as unsigned values, in hundredths.
                                Case "正向有功电能"
                                    LocalData.CommandName = ""
                                    tmpMv.DataType = CommandType.ReadSJElecZXYG
                                    tmpMv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                    tmpValue5 = tmpDB * Data(3) * &H1000000 + tmpDB * Data(4) * &H10000 + tmpDB * Data(5) * &H100 + tmpDB * Data(6)
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("正向有功电能", tmpValue)

                                    tmpValue5 = tmpDB * Data(7) * &H1000000 + tmpDB * Data(8) * &H10000 + tmpDB * Data(9) * &H100 + tmpDB * Data(10)
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("正向有功费率1电能", tmpValue)

                                    tmpValue5 = tmpDB * Data(11) * &H1000000 + tmpDB * Data(12) * &H10000 + tmpDB * Data(13) * &H100 + tmpDB * Data(14)
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("正向有功费率2电能", tmpValue)

                                    tmpValue5 = tmpDB * Data(15) * &H1000000 + tmpDB * Data(16) * &H10000 + tmpDB * Data(17) * &H100 + tmpDB * Data(18)
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("正向有功费率3电能", tmpValue)

                                    tmpValue5 = tmpDB * Data(19) * &H1000000 + tmpDB * Data(20) * &H10000 + tmpDB * Data(21) * &H100 + tmpDB * Data(22)
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("正向有功费率4电能", tmpValue)

                                Case "反向有功电能"
                                    LocalData.CommandName = ""
                                    tmpMv.DataType = CommandType.ReadSJElecFXYG
                                    tmpMv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                    tmpValue5 = tmpDB * Data(3) * &H1000000 + tmpDB * Data(4) * &H10000 + tmpDB * Data(5) * &H100 + tmpDB * Data(6)
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("反向有功电能", tmpValue)

                                    tmpValue5 = tmpDB * Data(7) * &H1000000 + tmpDB * Data(8) * &H10000 + tmpDB * Data(9) * &H100 + tmpDB * Data(10)
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("反向有功费率1电能", tmpValue)

                                    tmpValue5 = tmpDB * Data(11) * &H1000000 + tmpDB * Data(12) * &H10000 + tmpDB * Data(13) * &H100 + tmpDB * Data(14)
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("反向有功费率2电能", tmpValue)

                                    tmpValue5 = tmpDB * Data(15) * &H1000000 + tmpDB * Data(16) * &H10000 + tmpDB * Data(17) * &H100 + tmpDB * Data(18)
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("反向有功费率3电能", tmpValue)

                                    tmpValue5 = tmpDB * Data(19) * &H1000000 + tmpDB * Data(20) * &H10000 + tmpDB * Data(21) * &H100 + tmpDB * Data(22)
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("反向有功费率4电能", tmpValue)

                                ' Combined reactive blocks 1 and 2 use BMData4, like the combined
                                ' active block.
                                Case "组合无功1电能"
                                    LocalData.CommandName = ""
                                    tmpMv.DataType = CommandType.ReadSJElecZHWG1
                                    tmpMv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                    tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(3)), CByte(tmpDB * Data(4)), CByte(tmpDB * Data(5)), CByte(tmpDB * Data(6)))
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("组合无功1电能", tmpValue)

                                    tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(7)), CByte(tmpDB * Data(8)), CByte(tmpDB * Data(9)), CByte(tmpDB * Data(10)))
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("组合无功1费率1电能", tmpValue)

                                    tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(11)), CByte(tmpDB * Data(12)), CByte(tmpDB * Data(13)), CByte(tmpDB * Data(14)))
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("组合无功1费率2电能", tmpValue)

                                    tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(15)), CByte(tmpDB * Data(16)), CByte(tmpDB * Data(17)), CByte(tmpDB * Data(18)))
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("组合无功1费率3电能", tmpValue)

                                    tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(19)), CByte(tmpDB * Data(20)), CByte(tmpDB * Data(21)), CByte(tmpDB * Data(22)))
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("组合无功1费率4电能", tmpValue)

                                Case "组合无功2电能"
                                    LocalData.CommandName = ""
                                    tmpMv.DataType = CommandType.ReadSJElecZHWG2
                                    tmpMv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                    tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(3)), CByte(tmpDB * Data(4)), CByte(tmpDB * Data(5)), CByte(tmpDB * Data(6)))
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("组合无功2电能", tmpValue)

                                    tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(7)), CByte(tmpDB * Data(8)), CByte(tmpDB * Data(9)), CByte(tmpDB * Data(10)))
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("组合无功2费率1电能", tmpValue)

                                    tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(11)), CByte(tmpDB * Data(12)), CByte(tmpDB * Data(13)), CByte(tmpDB * Data(14)))
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("组合无功2费率2电能", tmpValue)

                                    tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(15)), CByte(tmpDB * Data(16)), CByte(tmpDB * Data(17)), CByte(tmpDB * Data(18)))
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("组合无功2费率3电能", tmpValue)

                                    tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(19)), CByte(tmpDB * Data(20)), CByte(tmpDB * Data(21)), CByte(tmpDB * Data(22)))
                                    tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                    tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                    tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                                    tmpHsh.Add("组合无功2费率4电能", tmpValue)
                            End Select
                        ' Reply to ReadXB1: 99 two-byte values in hundredths of a percent (345
                        ' gives 3.45), each added to both DNArr and ValueHsh.
                        Case 203
                            LocalData.CommandName = ""
                            tmpMv.DataType = CommandType.ReadXB1
                            tmpMv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            ' The six total-distortion values come first: A, B and C voltage, then
                            ' A, B and C current, Data(3) to Data(14).
                            tmpValue5 = tmpDB * Data(3) * 256 + tmpDB * Data(4)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue)
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("A相电压总谐波畸变率", tmpValue)

                            tmpValue5 = tmpDB * Data(5) * 256 + tmpDB * Data(6)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue)
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("B相电压总谐波畸变率", tmpValue)

                            tmpValue5 = tmpDB * Data(7) * 256 + tmpDB * Data(8)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue)
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("C相电压总谐波畸变率", tmpValue)

                            tmpValue5 = tmpDB * Data(9) * 256 + tmpDB * Data(10)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue)
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("A相电流总谐波畸变率", tmpValue)

                            tmpValue5 = tmpDB * Data(11) * 256 + tmpDB * Data(12)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue)
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("B相电流总谐波畸变率", tmpValue)

                            tmpValue5 = tmpDB * Data(13) * 256 + tmpDB * Data(14)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue)
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("C相电流总谐波畸变率", tmpValue)

                            ' Harmonic series of 31 values each: A voltage from Data(15), A
                            ' current from Data(77), B voltage from Data(139). Each series is 62
                            ' bytes, so the next starts 62 later, and the last ends at Data(200).
                            For i = 1 To 31 Step 1
                                tmpValue5 = tmpDB * Data(15 + (i - 1) * 2) * 256 + tmpDB * Data(16 + (i - 1) * 2)
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)
                                tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                                tmpHsh.Add(i.ToString & "次A相电压谐波", tmpValue)
                            Next

                            For i = 1 To 31 Step 1
                                tmpValue5 = tmpDB * Data(77 + (i - 1) * 2) * 256 + tmpDB * Data(78 + (i - 1) * 2)
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)
                                tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                                tmpHsh.Add(i.ToString & "次A相电流谐波", tmpValue)
                            Next

                            For i = 1 To 31 Step 1
                                tmpValue5 = tmpDB * Data(139 + (i - 1) * 2) * 256 + tmpDB * Data(140 + (i - 1) * 2)
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)
                                tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                                tmpHsh.Add(i.ToString & "次B相电压谐波", tmpValue)
                            Next
                        ' Reply to ReadXB2: B current from Data(3), C voltage from Data(65) and C
                        ' current from Data(127), 31 values each, followed by eight power
                        ' distortion ratios.
                        Case 209
                            LocalData.CommandName = ""
                            tmpMv.DataType = CommandType.ReadXB2
                            tmpMv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            For i = 1 To 31 Step 1
                                tmpValue5 = tmpDB * Data(3 + (i - 1) * 2) * 256 + tmpDB * Data(4 + (i - 1) * 2)
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)
                                tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                                tmpHsh.Add(i.ToString & "次B相电流谐波", tmpValue)
                            Next

                            For i = 1 To 31 Step 1
                                tmpValue5 = tmpDB * Data(65 + (i - 1) * 2) * 256 + tmpDB * Data(66 + (i - 1) * 2)
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)
                                tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                                tmpHsh.Add(i.ToString & "次C相电压谐波", tmpValue)
                            Next

                            For i = 1 To 31 Step 1
                                tmpValue5 = tmpDB * Data(127 + (i - 1) * 2) * 256 + tmpDB * Data(128 + (i - 1) * 2)
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)
                                tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                                tmpHsh.Add(i.ToString & "次C相电流谐波", tmpValue)
                            Next

                            ' Eight ratios from Data(189) to Data(204): total, A, B and C for
                            ' active power, then the same four for reactive power.
                            tmpValue5 = tmpDB * Data(189) * 256 + tmpDB * Data(190)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue)
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("总谐波有功功率畸变率", tmpValue)

                            tmpValue5 = tmpDB * Data(191) * 256 + tmpDB * Data(192)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue)
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("A相谐波有功功率畸变率", tmpValue)

                            tmpValue5 = tmpDB * Data(193) * 256 + tmpDB * Data(194)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue)
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("B相谐波有功功率畸变率", tmpValue)

                            tmpValue5 = tmpDB * Data(195) * 256 + tmpDB * Data(196)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue)
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("C相谐波有功功率畸变率", tmpValue)

                            tmpValue5 = tmpDB * Data(197) * 256 + tmpDB * Data(198)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue)
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("总谐波无功功率畸变率", tmpValue)

                            tmpValue5 = tmpDB * Data(199) * 256 + tmpDB * Data(200)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue)
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("A相谐波无功功率畸变率", tmpValue)

                            tmpValue5 = tmpDB * Data(201) * 256 + tmpDB * Data(202)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue)
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("B相谐波无功功率畸变率", tmpValue)

                            tmpValue5 = tmpDB * Data(203) * 256 + tmpDB * Data(204)
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue)
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("C相谐波无功功率畸变率", tmpValue)
                        ' Reply to ReadHistory: a record timestamp, then readings scaled like the
                        ' 55-byte real-time reply, then energies, demands and distortion values.
                        Case 113
                            LocalData.CommandName = ""
                            tmpMv.DataType = CommandType.ReadHis_FH
                            tmpMv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            tmpVal1 = tmpDB * U0 * Ubb
                            tmpVal2 = tmpDB * I0 * Ibb
                            tmpVal3 = tmpDB * U0 * Ubb * I0 * Ibb

                            ' Six timestamp bytes printed as hex digit pairs, as in the event
                            ' record.
                            tmpValue = Right("00" & Hex(Data(3)), 2) & Right("00" & Hex(Data(4)), 2)
                            tmpValue = tmpValue & "-" & Right("00" & Hex(Data(5)), 2) & "-" & Right("00" & Hex(Data(6)), 2)
                            tmpValue = tmpValue & " " & Right("00" & Hex(Data(7)), 2) & ":" & Right("00" & Hex(Data(8)), 2) & ":00"
                            tmpArr.Add(tmpValue)
                            tmpValue = tmpValue & ",," & tmpMv.GatherTime
                            tmpHsh.Add("存储时间", tmpValue)

                            ' n = 6 skips the timestamp, so Data(3 + n) is the first reading.
                            n = 6

                            tmpValue = Format(tmpDB * (tmpDB * Data(3 + n) * 256 + Data(4 + n)) * tmpVal1 / 10000, "#0.000")
                            tmpValue = tmpValue & ",V," & tmpMv.GatherTime
                            tmpHsh.Add("A相电压", tmpValue)
                            tmpValue = Format(tmpDB * (tmpDB * Data(5 + n) * 256 + Data(6 + n)) * tmpVal1 / 10000, "#0.000")
                            tmpValue = tmpValue & ",V," & tmpMv.GatherTime
                            tmpHsh.Add("B相电压", tmpValue)
                            tmpValue = Format(tmpDB * (tmpDB * Data(7 + n) * 256 + Data(8 + n)) * tmpVal1 / 10000, "#0.000")
                            tmpValue = tmpValue & ",V," & tmpMv.GatherTime
                            tmpHsh.Add("C相电压", tmpValue)

                            tmpValue = Format(tmpDB * (tmpDB * Data(9 + n) * 256 + Data(10 + n)) * tmpVal2 / 10000, "#0.000")
                            tmpValue = tmpValue & ",A," & tmpMv.GatherTime
                            tmpHsh.Add("A相电流", tmpValue)
                            tmpValue = Format(tmpDB * (tmpDB * Data(11 + n) * 256 + Data(12 + n)) * tmpVal2 / 10000, "#0.000")
                            tmpValue = tmpValue & ",A," & tmpMv.GatherTime
                            tmpHsh.Add("B相电流", tmpValue)
                            tmpValue = Format(tmpDB * (tmpDB * Data(13 + n) * 256 + Data(14 + n)) * tmpVal2 / 10000, "#0.000")
                            tmpValue = tmpValue & ",A," & tmpMv.GatherTime
                            tmpHsh.Add("C相电流", tmpValue)

                            ' In this record frequency comes after the currents and before the
                            ' powers, a different position from the 55-byte reply.
                            tmpValue = Format(tmpDB * (tmpDB * Data(15 + n) * 256 + Data(16 + n)) / 100, "#0.000")
                            tmpValue = tmpValue & ",Hz," & tmpMv.GatherTime
                            tmpHsh.Add("频率", tmpValue)

                            ' Total active and reactive powers multiply by 3 and the phase values
                            ' do not, as in the real-time reply.
                            tmpValue = Format(tmpDB * (LocalData.BM(Data(17 + n), Data(18 + n))) * 3 * tmpVal3 / 10000 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kW," & tmpMv.GatherTime
                            tmpHsh.Add("总有功功率", tmpValue)
                            tmpValue = Format(tmpDB * (LocalData.BM(Data(19 + n), Data(20 + n))) * tmpVal3 / 10000 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kW," & tmpMv.GatherTime
                            tmpHsh.Add("A相有功功率", tmpValue)
                            tmpValue = Format(tmpDB * (LocalData.BM(Data(21 + n), Data(22 + n))) * tmpVal3 / 10000 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kW," & tmpMv.GatherTime
                            tmpHsh.Add("B相有功功率", tmpValue)
                            tmpValue = Format(tmpDB * (LocalData.BM(Data(23 + n), Data(24 + n))) * tmpVal3 / 10000 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kW," & tmpMv.GatherTime
                            tmpHsh.Add("C相有功功率", tmpValue)

                            tmpValue = Format(tmpDB * (LocalData.BM(Data(25 + n), Data(26 + n))) * 3 * tmpVal3 / 10000 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kvar," & tmpMv.GatherTime
                            tmpHsh.Add("总无功功率", tmpValue)
                            tmpValue = Format(tmpDB * (LocalData.BM(Data(27 + n), Data(28 + n))) * tmpVal3 / 10000 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kvar," & tmpMv.GatherTime
                            tmpHsh.Add("A相无功功率", tmpValue)
                            tmpValue = Format(tmpDB * (LocalData.BM(Data(29 + n), Data(30 + n))) * tmpVal3 / 10000 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kvar," & tmpMv.GatherTime
                            tmpHsh.Add("B相无功功率", tmpValue)
                            tmpValue = Format(tmpDB * (LocalData.BM(Data(31 + n), Data(32 + n))) * tmpVal3 / 10000 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kvar," & tmpMv.GatherTime
                            tmpHsh.Add("C相无功功率", tmpValue)

                            tmpValue = Format(tmpDB * (LocalData.BM(Data(33 + n), Data(34 + n))) / 10000, "#0.000")
                            tmpValue = tmpValue & ",," & tmpMv.GatherTime
                            tmpHsh.Add("总功率因数", tmpValue)
                            tmpValue = Format(tmpDB * (LocalData.BM(Data(35 + n), Data(36 + n))) / 10000, "#0.000")
                            tmpValue = tmpValue & ",," & tmpMv.GatherTime
                            tmpHsh.Add("A相功率因数", tmpValue)
                            tmpValue = Format(tmpDB * (LocalData.BM(Data(37 + n), Data(38 + n))) / 10000, "#0.000")
                            tmpValue = tmpValue & ",," & tmpMv.GatherTime
                            tmpHsh.Add("B相功率因数", tmpValue)
                            tmpValue = Format(tmpDB * (LocalData.BM(Data(39 + n), Data(40 + n))) / 10000, "#0.000")
                            tmpValue = tmpValue & ",," & tmpMv.GatherTime
                            tmpHsh.Add("C相功率因数", tmpValue)

                            ' Eight four-byte energies through BMData4 in hundredths, Data(47) to
                            ' Data(78), directly after the last power factor at Data(45)–Data(46).
                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(47)), CByte(tmpDB * Data(48)), CByte(tmpDB * Data(49)), CByte(tmpDB * Data(50)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("正向有功总电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(51)), CByte(tmpDB * Data(52)), CByte(tmpDB * Data(53)), CByte(tmpDB * Data(54)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                            tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("反向有功总电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(55)), CByte(tmpDB * Data(56)), CByte(tmpDB * Data(57)), CByte(tmpDB * Data(58)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("组合无功1总电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(59)), CByte(tmpDB * Data(60)), CByte(tmpDB * Data(61)), CByte(tmpDB * Data(62)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add("组合无功2总电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(63)), CByte(tmpDB * Data(64)), CByte(tmpDB * Data(65)), CByte(tmpDB * Data(66)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            ' These four keys begin with a space, so lookups must include it; they
                            ' differ from the quadrant keys without a space used in other replies.
                            tmpHsh.Add(" 第1象限无功总电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(67)), CByte(tmpDB * Data(68)), CByte(tmpDB * Data(69)), CByte(tmpDB * Data(70)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add(" 第2象限无功总电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(71)), CByte(tmpDB * Data(72)), CByte(tmpDB * Data(73)), CByte(tmpDB * Data(74)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add(" 第3象限无功总电能", tmpValue)

                            tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(75)), CByte(tmpDB * Data(76)), CByte(tmpDB * Data(77)), CByte(tmpDB * Data(78)))
                            tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                            tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                            tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime  '加入ValueHsh用于测试
                            tmpHsh.Add(" 第4象限无功总电能", tmpValue)
                            ' ValueHsh holds a reference to tmpHsh, so entries added below still
                            ' appear in the result; the common tail assigns it again.
                            tmpMv.ValueHsh = tmpHsh

                            ' Demand values pass two bytes through BM and use the total-power
                            ' scaling, × 3 × tmpVal3 / 10000 / 1000.
                            tmpValue = Format(tmpDB * (LocalData.BM(Data(79), Data(80))) * tmpVal3 * 3 / 10000 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kw," & tmpMv.GatherTime
                            tmpHsh.Add("当前有功需量", tmpValue)

                            tmpValue = Format(tmpDB * (LocalData.BM(Data(81), Data(82))) * tmpVal3 * 3 / 10000 / 1000, "#0.000")
                            tmpValue = tmpValue & ",kvar," & tmpMv.GatherTime
                            tmpHsh.Add("当前无功需量", tmpValue)
                            ' Fourteen distortion values in hundredths of a percent, from Data(83)
                            ' to Data(110), the end of the 54 registers.
                            tmpValue = Format(tmpDB * (tmpDB * Data(83) * 256 + Data(84)) / 100, "#0.00")
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("A相电压总谐波畸变率", tmpValue)
                            tmpValue = Format(tmpDB * (tmpDB * Data(85) * 256 + Data(86)) / 100, "#0.00")
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("B相电压总谐波畸变率", tmpValue)
                            tmpValue = Format(tmpDB * (tmpDB * Data(87) * 256 + Data(88)) / 100, "#0.00")
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("C相电压总谐波畸变率", tmpValue)
                            tmpValue = Format(tmpDB * (tmpDB * Data(89) * 256 + Data(90)) / 100, "#0.00")
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("A相电流总谐波畸变率", tmpValue)
                            tmpValue = Format(tmpDB * (tmpDB * Data(91) * 256 + Data(92)) / 100, "#0.00")
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("B相电流总谐波畸变率", tmpValue)
                            tmpValue = Format(tmpDB * (tmpDB * Data(93) * 256 + Data(94)) / 100, "#0.00")
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("C相电流总谐波畸变率", tmpValue)
                            tmpValue = Format(tmpDB * (tmpDB * Data(95) * 256 + Data(96)) / 100, "#0.00")
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("总谐波有功功率畸变率", tmpValue)
                            tmpValue = Format(tmpDB * (tmpDB * Data(97) * 256 + Data(98)) / 100, "#0.00")
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("A相谐波有功功率畸变率", tmpValue)
                            tmpValue = Format(tmpDB * (tmpDB * Data(99) * 256 + Data(100)) / 100, "#0.00")
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("B相谐波有功功率畸变率", tmpValue)
                            tmpValue = Format(tmpDB * (tmpDB * Data(101) * 256 + Data(102)) / 100, "#0.00")
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("C相谐波有功功率畸变率", tmpValue)
                            tmpValue = Format(tmpDB * (tmpDB * Data(103) * 256 + Data(104)) / 100, "#0.00")
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("总谐波无功功率畸变率", tmpValue)
                            tmpValue = Format(tmpDB * (tmpDB * Data(105) * 256 + Data(106)) / 100, "#0.00")
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("A相谐波无功功率畸变率", tmpValue)
                            tmpValue = Format(tmpDB * (tmpDB * Data(107) * 256 + Data(108)) / 100, "#0.00")
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("B相谐波无功功率畸变率", tmpValue)
                            tmpValue = Format(tmpDB * (tmpDB * Data(109) * 256 + Data(110)) / 100, "#0.00")
                            tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                            tmpHsh.Add("C相谐波无功功率畸变率", tmpValue)
                        ' Reply to ReadHistory_XB: six series of 21 harmonic ratios in hundredths
                        ' of a percent, each 42 bytes long. They start at Data(3), 45, 87, 129,
                        ' 171 and 213, and the last ends at Data(254).
                        Case 257
                            LocalData.CommandName = ""
                            tmpMv.DataType = CommandType.ReadHis_FHXB
                            tmpMv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            tmpVal1 = tmpDB * U0 * Ubb
                            tmpVal2 = tmpDB * I0 * Ibb
                            tmpVal3 = tmpDB * U0 * Ubb * I0 * Ibb
                            For i = 1 To 21 Step 1
                                tmpValue = Format(tmpDB * (tmpDB * Data(3 + (i - 1) * 2) * 256 + Data(4 + (i - 1) * 2)) / 100, "#0.00")
                                tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                                tmpHsh.Add("A相电压" & i.ToString & "次谐波含有率", tmpValue)
                            Next
                            For i = 1 To 21 Step 1
                                tmpValue = Format(tmpDB * (tmpDB * Data(45 + (i - 1) * 2) * 256 + Data(46 + (i - 1) * 2)) / 100, "#0.00")
                                tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                                tmpHsh.Add("A相电流" & i.ToString & "次谐波含有率", tmpValue)
                            Next
                            For i = 1 To 21 Step 1
                                tmpValue = Format(tmpDB * (tmpDB * Data(87 + (i - 1) * 2) * 256 + Data(88 + (i - 1) * 2)) / 100, "#0.00")
                                tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                                tmpHsh.Add("B相电压" & i.ToString & "次谐波含有率", tmpValue)
                            Next
                            For i = 1 To 21 Step 1
                                tmpValue = Format(tmpDB * (tmpDB * Data(129 + (i - 1) * 2) * 256 + Data(130 + (i - 1) * 2)) / 100, "#0.00")
                                tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                                tmpHsh.Add("B相电流" & i.ToString & "次谐波含有率", tmpValue)
                            Next
                            For i = 1 To 21 Step 1
                                tmpValue = Format(tmpDB * (tmpDB * Data(171 + (i - 1) * 2) * 256 + Data(172 + (i - 1) * 2)) / 100, "#0.00")
                                tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                                tmpHsh.Add("C相电压" & i.ToString & "次谐波含有率", tmpValue)
                            Next
                            For i = 1 To 21 Step 1
                                tmpValue = Format(tmpDB * (tmpDB * Data(213 + (i - 1) * 2) * 256 + Data(214 + (i - 1) * 2)) / 100, "#0.00")
                                tmpValue = tmpValue & ",%," & tmpMv.GatherTime
                                tmpHsh.Add("C相电流" & i.ToString & "次谐波含有率", tmpValue)
                            Next
                        ' 207 bytes, or 101 registers: a frozen-data record whose kind is named by
                        ' CommandName. The whole parse runs inside Try.
                        Case 207
                            ' Any exception raised in this block is discarded, and whatever
                            ' entries were added up to that point are returned through the common
                            ' tail.
                            Try
                                ' Names other than the five listed leave DataType at 0, but the
                                ' record is still parsed.
                                Select Case LocalData.CommandName
                                    Case "日冻结数据"
                                        tmpMv.DataType = CommandType.ReadHis_DayDJ
                                    Case "结算日数据"
                                        tmpMv.DataType = CommandType.ReadHis_DayJS
                                    Case "定时冻结数据"
                                        tmpMv.DataType = CommandType.ReadHis_DSDJ
                                    Case "瞬时冻结数据"
                                        tmpMv.DataType = CommandType.ReadHis_SSDJ
                                    Case "整点冻结数据"
                                        tmpMv.DataType = CommandType.ReadHis_ZDDJ
                                End Select
                                tmpMv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                tmpVal1 = tmpDB * U0 * Ubb
                                tmpVal2 = tmpDB * I0 * Ibb
                                tmpVal3 = tmpDB * U0 * Ubb * I0 * Ibb

                                tmpValue = Right("00" & Hex(Data(3)), 2) & Right("00" & Hex(Data(4)), 2)
                                tmpValue = tmpValue & "-" & Right("00" & Hex(Data(5)), 2) & "-" & Right("00" & Hex(Data(6)), 2)
                                tmpValue = tmpValue & " " & Right("00" & Hex(Data(7)), 2) & ":" & Right("00" & Hex(Data(8)), 2) & ":00"
                                tmpArr.Add(tmpValue)
                                tmpValue = tmpValue & ",," & tmpMv.GatherTime
                                ' The key is prefixed with CommandName, so the name must be read
                                ' before the next line clears it; an empty name gives plain 存储时间.
                                tmpHsh.Add(LocalData.CommandName & "存储时间", tmpValue)
                                LocalData.CommandName = ""
                                ' Thirty-seven four-byte energies through BMData4 in hundredths,
                                ' Data(9) to Data(156). First come the five-value combined,
                                ' forward and reverse active blocks and the two combined reactive
                                ' blocks, then six per-phase active and six per-phase combined
                                ' reactive values.
                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(9)), CByte(tmpDB * Data(10)), CByte(tmpDB * Data(11)), CByte(tmpDB * Data(12)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                                tmpHsh.Add("组合有功电能", tmpValue)
                                '添加
                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(13)), CByte(tmpDB * Data(14)), CByte(tmpDB * Data(15)), CByte(tmpDB * Data(16)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                                tmpHsh.Add("组合有功费率1电能", tmpValue)

                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(17)), CByte(tmpDB * Data(18)), CByte(tmpDB * Data(19)), CByte(tmpDB * Data(20)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                                tmpHsh.Add("组合有功费率2电能", tmpValue)

                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(21)), CByte(tmpDB * Data(22)), CByte(tmpDB * Data(23)), CByte(tmpDB * Data(24)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                                tmpHsh.Add("组合有功费率3电能", tmpValue)

                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(25)), CByte(tmpDB * Data(26)), CByte(tmpDB * Data(27)), CByte(tmpDB * Data(28)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                                tmpHsh.Add("组合有功费率4电能", tmpValue)

                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(29)), CByte(tmpDB * Data(30)), CByte(tmpDB * Data(31)), CByte(tmpDB * Data(32)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                '添加
                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                                tmpHsh.Add("正向有功电能", tmpValue)

                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(33)), CByte(tmpDB * Data(34)), CByte(tmpDB * Data(35)), CByte(tmpDB * Data(36)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                                tmpHsh.Add("正向有功费率1电能", tmpValue)

                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(37)), CByte(tmpDB * Data(38)), CByte(tmpDB * Data(39)), CByte(tmpDB * Data(40)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                                tmpHsh.Add("正向有功费率2电能", tmpValue)

                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(41)), CByte(tmpDB * Data(42)), CByte(tmpDB * Data(43)), CByte(tmpDB * Data(44)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                                tmpHsh.Add("正向有功费率3电能", tmpValue)

                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(45)), CByte(tmpDB * Data(46)), CByte(tmpDB * Data(47)), CByte(tmpDB * Data(48)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                                tmpHsh.Add("正向有功费率4电能", tmpValue)


                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(49)), CByte(tmpDB * Data(50)), CByte(tmpDB * Data(51)), CByte(tmpDB * Data(52)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                                tmpHsh.Add("反向有功电能", tmpValue)


                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(53)), CByte(tmpDB * Data(54)), CByte(tmpDB * Data(55)), CByte(tmpDB * Data(56)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                                tmpHsh.Add("反向有功费率1电能", tmpValue)


                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(57)), CByte(tmpDB * Data(58)), CByte(tmpDB * Data(59)), CByte(tmpDB * Data(60)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                                tmpHsh.Add("反向有功费率2电能", tmpValue)


                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(61)), CByte(tmpDB * Data(62)), CByte(tmpDB * Data(63)), CByte(tmpDB * Data(64)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                                tmpHsh.Add("反向有功费率3电能", tmpValue)


                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(65)), CByte(tmpDB * Data(66)), CByte(tmpDB * Data(67)), CByte(tmpDB * Data(68)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                                tmpHsh.Add("反向有功费率4电能", tmpValue)


                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(69)), CByte(tmpDB * Data(70)), CByte(tmpDB * Data(71)), CByte(tmpDB * Data(72)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                                tmpHsh.Add("组合无功1电能", tmpValue)


                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(73)), CByte(tmpDB * Data(74)), CByte(tmpDB * Data(75)), CByte(tmpDB * Data(76)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                                tmpHsh.Add("组合无功1费率1电能", tmpValue)


                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(77)), CByte(tmpDB * Data(78)), CByte(tmpDB * Data(79)), CByte(tmpDB * Data(80)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                                tmpHsh.Add("组合无功1费率2电能", tmpValue)


                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(81)), CByte(tmpDB * Data(82)), CByte(tmpDB * Data(83)), CByte(tmpDB * Data(84)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                                tmpHsh.Add("组合无功1费率3电能", tmpValue)


                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(85)), CByte(tmpDB * Data(86)), CByte(tmpDB * Data(87)), CByte(tmpDB * Data(88)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                                tmpHsh.Add("组合无功1费率4电能", tmpValue)


                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(89)), CByte(tmpDB * Data(90)), CByte(tmpDB * Data(91)), CByte(tmpDB * Data(92)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                                tmpHsh.Add("组合无功2电能", tmpValue)


                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(93)), CByte(tmpDB * Data(94)), CByte(tmpDB * Data(95)), CByte(tmpDB * Data(96)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                                tmpHsh.Add("组合无功2费率1电能", tmpValue)


                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(97)), CByte(tmpDB * Data(98)), CByte(tmpDB * Data(99)), CByte(tmpDB * Data(100)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                                tmpHsh.Add("组合无功2费率2电能", tmpValue)


                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(101)), CByte(tmpDB * Data(102)), CByte(tmpDB * Data(103)), CByte(tmpDB * Data(104)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                                tmpHsh.Add("组合无功2费率3电能", tmpValue)


                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(105)), CByte(tmpDB * Data(106)), CByte(tmpDB * Data(107)), CByte(tmpDB * Data(108)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                                tmpHsh.Add("组合无功2费率4电能", tmpValue)
                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(109)), CByte(tmpDB * Data(110)), CByte(tmpDB * Data(111)), CByte(tmpDB * Data(112)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                '添加
                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                                tmpHsh.Add("A相正向有功电能", tmpValue)

                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(113)), CByte(tmpDB * Data(114)), CByte(tmpDB * Data(115)), CByte(tmpDB * Data(116)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                '添加
                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                                tmpHsh.Add("A相反向有功电能", tmpValue)

                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(117)), CByte(tmpDB * Data(118)), CByte(tmpDB * Data(119)), CByte(tmpDB * Data(120)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                '添加
                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                                tmpHsh.Add("B相正向有功电能", tmpValue)

                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(121)), CByte(tmpDB * Data(122)), CByte(tmpDB * Data(123)), CByte(tmpDB * Data(124)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                '添加
                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                                tmpHsh.Add("B相反向有功电能", tmpValue)

                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(125)), CByte(tmpDB * Data(126)), CByte(tmpDB * Data(127)), CByte(tmpDB * Data(128)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                '添加
                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                                tmpHsh.Add("C相正向有功电能", tmpValue)

                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(129)), CByte(tmpDB * Data(130)), CByte(tmpDB * Data(131)), CByte(tmpDB * Data(132)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue) '加入数组用于期待数组设置相应的数组元素

                                '添加
                                tmpValue = tmpValue & ",kWh," & tmpMv.GatherTime
                                tmpHsh.Add("C相反向有功电能", tmpValue)

                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(133)), CByte(tmpDB * Data(134)), CByte(tmpDB * Data(135)), CByte(tmpDB * Data(136)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                                tmpHsh.Add("A相组合无功1电能", tmpValue)
                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(137)), CByte(tmpDB * Data(138)), CByte(tmpDB * Data(139)), CByte(tmpDB * Data(140)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                                tmpHsh.Add("A相组合无功2电能", tmpValue)


                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(141)), CByte(tmpDB * Data(142)), CByte(tmpDB * Data(143)), CByte(tmpDB * Data(144)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                                tmpHsh.Add("B相组合无功1电能", tmpValue)

                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(145)), CByte(tmpDB * Data(146)), CByte(tmpDB * Data(147)), CByte(tmpDB * Data(148)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                                tmpHsh.Add("B相组合无功2电能", tmpValue)

                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(149)), CByte(tmpDB * Data(150)), CByte(tmpDB * Data(151)), CByte(tmpDB * Data(152)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                                tmpHsh.Add("C相组合无功1电能", tmpValue)

                                tmpValue5 = LocalData.BMData4(CByte(tmpDB * Data(153)), CByte(tmpDB * Data(154)), CByte(tmpDB * Data(155)), CByte(tmpDB * Data(156)))
                                tmpValue = Format(tmpDB * tmpValue5 / 100, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kvarh," & tmpMv.GatherTime
                                tmpHsh.Add("C相组合无功2电能", tmpValue)

                                ' Four demand entries, Data(157) to Data(188). Each is a two-byte
                                ' value through BMData, scaled like total power, followed by a
                                ' six-byte occurrence time.
                                tmpValue5 = LocalData.BMData(CByte(tmpDB * Data(157)), CByte(tmpDB * Data(158))) * tmpVal3 * 3 / 10000 / 1000
                                tmpValue = Format(tmpDB * tmpValue5, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kW," & tmpMv.GatherTime
                                tmpHsh.Add("正向有功总最大需量", tmpValue)

                                ' The occurrence time is printed from hex digit pairs, like the
                                ' record time.
                                tmpValue = Right("00" & Hex(Data(159)), 2) & Right("00" & Hex(Data(160)), 2)
                                tmpValue = tmpValue & "-" & Right("00" & Hex(Data(161)), 2) & "-" & Right("00" & Hex(Data(162)), 2)
                                tmpValue = tmpValue & " " & Right("00" & Hex(Data(163)), 2) & ":" & Right("00" & Hex(Data(164)), 2) & ":00"
                                tmpArr.Add(tmpValue)
                                tmpValue = tmpValue & ",," & tmpMv.GatherTime
                                tmpHsh.Add("正向有功总最大需量发生时间", tmpValue)

                                tmpValue5 = LocalData.BMData(CByte(tmpDB * Data(165)), CByte(tmpDB * Data(166))) * tmpVal3 * 3 / 10000 / 1000
                                tmpValue = Format(tmpDB * tmpValue5, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kW," & tmpMv.GatherTime
                                tmpHsh.Add("反向有功总最大需量", tmpValue)

                                tmpValue = Right("00" & Hex(Data(167)), 2) & Right("00" & Hex(Data(168)), 2)
                                tmpValue = tmpValue & "-" & Right("00" & Hex(Data(169)), 2) & "-" & Right("00" & Hex(Data(170)), 2)
                                tmpValue = tmpValue & " " & Right("00" & Hex(Data(171)), 2) & ":" & Right("00" & Hex(Data(172)), 2) & ":00"
                                tmpArr.Add(tmpValue)
                                tmpValue = tmpValue & ",," & tmpMv.GatherTime
                                tmpHsh.Add("反向有功总最大需量发生时间", tmpValue)

                                tmpValue5 = LocalData.BMData(CByte(tmpDB * Data(173)), CByte(tmpDB * Data(174))) * tmpVal3 * 3 / 10000 / 1000
                                tmpValue = Format(tmpDB * tmpValue5, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kvar," & tmpMv.GatherTime
                                tmpHsh.Add("正向无功总最大需量", tmpValue)

                                tmpValue = Right("00" & Hex(Data(175)), 2) & Right("00" & Hex(Data(176)), 2)
                                tmpValue = tmpValue & "-" & Right("00" & Hex(Data(177)), 2) & "-" & Right("00" & Hex(Data(178)), 2)
                                tmpValue = tmpValue & " " & Right("00" & Hex(Data(179)), 2) & ":" & Right("00" & Hex(Data(180)), 2) & ":00"
                                tmpArr.Add(tmpValue)
                                tmpValue = tmpValue & ",," & tmpMv.GatherTime
                                tmpHsh.Add("正向无功总最大需量发生时间", tmpValue)

                                tmpValue5 = LocalData.BMData(CByte(tmpDB * Data(181)), CByte(tmpDB * Data(182))) * tmpVal3 * 3 / 10000 / 1000
                                tmpValue = Format(tmpDB * tmpValue5, "#0.00")
                                tmpArr.Add(tmpValue)

                                '添加
                                tmpValue = tmpValue & ",kvar," & tmpMv.GatherTime
                                tmpHsh.Add("反向无功总最大需量", tmpValue)

                                tmpValue = Right("00" & Hex(Data(183)), 2) & Right("00" & Hex(Data(184)), 2)
                                tmpValue = tmpValue & "-" & Right("00" & Hex(Data(185)), 2) & "-" & Right("00" & Hex(Data(186)), 2)
                                tmpValue = tmpValue & " " & Right("00" & Hex(Data(187)), 2) & ":" & Right("00" & Hex(Data(188)), 2) & ":00"
                                tmpArr.Add(tmpValue)
                                tmpValue = tmpValue & ",," & tmpMv.GatherTime
                                tmpHsh.Add("反向无功总最大需量发生时间", tmpValue)

                                ' The record ends with eight powers, Data(189) to Data(204); the
                                ' totals are multiplied by 3 and the phase values are not.
                                tmpValue = Format(tmpDB * (LocalData.BM(Data(189), Data(190))) * tmpVal3 * 3 / 10000 / 1000, "#0.000")
                                tmpValue = tmpValue & ",kW," & tmpMv.GatherTime
                                tmpHsh.Add("总有功功率", tmpValue)
                                tmpValue = Format(tmpDB * (LocalData.BM(Data(191), Data(192))) * tmpVal3 / 10000 / 1000, "#0.000")
                                tmpValue = tmpValue & ",kW," & tmpMv.GatherTime
                                tmpHsh.Add("A相有功功率", tmpValue)
                                tmpValue = Format(tmpDB * (LocalData.BM(Data(193), Data(194))) * tmpVal3 / 10000 / 1000, "#0.000")
                                tmpValue = tmpValue & ",kW," & tmpMv.GatherTime
                                tmpHsh.Add("B相有功功率", tmpValue)
                                tmpValue = Format(tmpDB * (LocalData.BM(Data(195), Data(196))) * tmpVal3 / 10000 / 1000, "#0.000")
                                tmpValue = tmpValue & ",kW," & tmpMv.GatherTime
                                tmpHsh.Add("C相有功功率", tmpValue)

                                tmpValue = Format(tmpDB * (LocalData.BM(Data(197), Data(198))) * 3 * tmpVal3 / 10000 / 1000, "#0.000")
                                tmpValue = tmpValue & ",kvar," & tmpMv.GatherTime
                                tmpHsh.Add("总无功功率", tmpValue)
                                tmpValue = Format(tmpDB * (LocalData.BM(Data(199), Data(200))) * tmpVal3 / 10000 / 1000, "#0.000")
                                tmpValue = tmpValue & ",kvar," & tmpMv.GatherTime
                                tmpHsh.Add("A相无功功率", tmpValue)
                                tmpValue = Format(tmpDB * (LocalData.BM(Data(201), Data(202))) * tmpVal3 / 10000 / 1000, "#0.000")
                                tmpValue = tmpValue & ",kvar," & tmpMv.GatherTime
                                tmpHsh.Add("B相无功功率", tmpValue)
                                tmpValue = Format(tmpDB * (LocalData.BM(Data(203), Data(204))) * tmpVal3 / 10000 / 1000, "#0.000")
                                tmpValue = tmpValue & ",kvar," & tmpMv.GatherTime
                                tmpHsh.Add("C相无功功率", tmpValue)
                            Catch ex As Exception

                            End Try
                    End Select
                    ' Common tail for every read reply that did not return early. The collections
                    ' are attached even when a branch filled neither, so an unmatched length gives
                    ' DataType 0 with empty collections.
                    tmpMv.DNArr = tmpArr
                    tmpMv.ValueHsh = tmpHsh
                    Return tmpMv
                ' Write echo: bytes 2 and 3 repeat the start register that was written.
                Case &H10       '设置参数指令返回
                    ' Each byte becomes two hex digits, so &H03 and &HA0 give 03A0.
                    tmpValue = Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
                    Select Case tmpValue
                        Case "0002"
                            tmpMv.DataType = CommandType.SetPara
                        Case "0200"
                            tmpMv.DataType = CommandType.SetSJ
                        ' The fourteen tariff-period registers, 928 + 2 × Index for Index 0 to 13.
                        Case "03A0", "03A2", "03A4", "03A6", "03A8", "03AA", "03AC", "03AE", "03B0", "03B2", "03B4", "03B6", "03B8", "03BA"
                            tmpMv.DataType = CommandType.SetTimeRate
                    End Select
                    ' Other registers leave DataType 0, and no collections are attached for write
                    ' echoes.
                    Return tmpMv

                ' Recognised only when the fifth byte is 16. The block register in bytes 5 and 6
                ' then maps to the Set member for the block SetDN wrote.
                Case &H6C
                    ' If the fifth byte differs, the Select ends and the method returns Nothing.
                    If Data(4) = &H10 Then
                        tmpValue = Right("0" & Hex(Data(5)), 2) & Right("0" & Hex(Data(6)), 2)
                        Select Case tmpValue
                            Case "00A0"
                                tmpMv.DataType = CommandType.SetSJEelcZHYG

                            Case "00AA"
                                tmpMv.DataType = CommandType.SetSJElecZXYG

                            Case "00B4"
                                tmpMv.DataType = CommandType.SetSJElecFXYG

                            Case "00BE"
                                tmpMv.DataType = CommandType.SetSJElecZHWG1

                            Case "00C8"
                                tmpMv.DataType = CommandType.SetSJElecZHWG2

                            Case "00D2"
                                tmpMv.DataType = CommandType.SetSJElec4XX

                            Case "00DA"
                                tmpMv.DataType = CommandType.SetSJElecWG

                            Case "00DE"
                                tmpMv.DataType = CommandType.SetSJElecYG

                            Case "00EA"
                                tmpMv.DataType = CommandType.SetZHWG

                        End Select
                        Return tmpMv
                    End If

            End Select
        End If
        ' Reached when JudgeCheck rejects the frame, when the function code is not handled, or
        ' when an &H6C reply lacks 16 in its fifth byte.
        Return Nothing
    End Function
End Class
