' Builds raw Modbus request frames for one addressed device as byte arrays, one method per
' operation; nothing here sends a frame or parses a reply. Every method fills a fresh array with
' the slave address, a function code and a big-endian start register or coil followed by a count
' or value, and write requests add a byte count and data. It then passes exactly those bytes to
' LocalData.CRC and appends two checksum bytes with ReDim Preserve. The methods share no state, so
' they can be called in any order. Methods declared As Object still return a Byte array.
Partial Public Class EX8SwitchIn4Driver


    ''' <summary>''' 
 ''' 查找
 ''' 发送：MODBUS|Addr|03 H 00 H 00 H 00 H 09 H CRC L| CRC H|
 ''' 返回：MODBUS|Addr|03| 00 | CRC L| CRC H|
 ''' </summary>
    Public Function SearchSingleCmd(ByVal Addr As Integer) As Byte()
        Dim str As String
        ' Six-byte request body: address, function code 03 (read holding registers), start
        ' register 0x0000 as high/low, and register count 0x0009 as high/low.
        Dim CrcCHLCode() As Byte = New Byte(5) {}
        ' Addr is narrowed to a byte here, so it must lie in 0..255; the same holds in every
        ' method below.
        CrcCHLCode(0) = Addr
        CrcCHLCode(1) = &H3
        CrcCHLCode(2) = &H0
        CrcCHLCode(3) = &H0
        CrcCHLCode(4) = &H0
        CrcCHLCode(5) = &H9
        Dim Result As Long
        ' The checksum is taken over the six body bytes only; the array is lengthened afterwards
        ' so the CRC never covers its own slot.
        Result = LocalData.CRC(CrcCHLCode)
        ' Hex gives no leading zeros, so "0000" is prefixed and the last four digits kept.
        ' Example: Result &HA gives "0000A", then "000A". Bits above 16 would be cut off by Right.
        str = Microsoft.VisualBasic.Right("0000" & Hex(Result), 4)
        ' CRCL takes the first two hex digits, the upper byte of Result, and CRCH the last two.
        ' For Result &H1A2B, CRCL is &H1A and CRCH is &H2B.
        Dim CRCL As Byte = Val("&H" & str.Substring(0, 2))
        Dim CRCH As Byte = Val("&H" & str.Substring(2, 2))

        ' Preserve keeps the six body bytes while growing the array to eight, making room for the
        ' checksum.
        ReDim Preserve CrcCHLCode(7)
        ' CRCH, the lower byte of Result, is written first, so &H1A2B goes on the wire as 2B 1A.
        ' Every method in this class uses this order.
        CrcCHLCode(6) = CRCH
        CrcCHLCode(7) = CRCL
        Return CrcCHLCode
    End Function

    ''' <summary>''' 
 ''' 读取时间
 ''' 发送：MODBUS|Addr|03|00|E0|00|06|CRC L| CRC H|
 ''' 返回：MODBUS|Addr|03|0C|00|YY|00|MM|00|DD|00|HH|00|MM|00|SS|CRC L| CRC H|
 ''' YY：年 13
       ''' MM：月 09
 ''' DD: 日 22
 ''' HH：时 14
 ''' MM：分 39
 ''' SS: 秒 45
 ''' </summary>
    Public Function ReadTime(ByVal Addr As Integer) As Byte()
        Dim str As String
        Dim CrcCHLCode() As Byte = New Byte(5) {}
        CrcCHLCode(0) = Addr
        CrcCHLCode(1) = &H3
        CrcCHLCode(2) = &H0
        ' The clock block starts at register 0x00E0, and six registers are read: year, month, day,
        ' hour, minute and second, one per register.
        CrcCHLCode(3) = &HE0
        CrcCHLCode(4) = &H0
        CrcCHLCode(5) = &H6
        Dim Result As Long
        Result = LocalData.CRC(CrcCHLCode)
        str = Microsoft.VisualBasic.Right("0000" & Hex(Result), 4)
        Dim CRCL As Byte = Val("&H" & str.Substring(0, 2))
        Dim CRCH As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve CrcCHLCode(7)
        CrcCHLCode(6) = CRCH
        CrcCHLCode(7) = CRCL
        Return CrcCHLCode
    End Function
    ''' <summary>''' 
 ''' 设置时间
 ''' 发送：MODBUS|Addr|10|00|E0|00|06|0C|00|YY|00|MM|00|DD|00|HH|00|MM|00|SS|CRC L| CRC H|
 ''' YY：年 13
      ''' MM：月 09
 ''' DD: 日 22
 ''' HH：时 14
 ''' MM：分 39
 ''' SS: 秒 45
 ''' 返回：MODBUS|Addr|10|00|E0|00|06|CRC L| CRC H|
 ''' 
 ''' </summary>
    Public Function SetTime(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim str As String
        ' The body is 19 bytes: seven header bytes (address, 0x10, start 00 E0, count 00 06, byte
        ' count 0C) followed by six two-byte registers.
        Dim CrcCHLCode() As Byte = New Byte(18) {}
        CrcCHLCode(0) = Addr
        CrcCHLCode(1) = &H10
        CrcCHLCode(2) = &H0
        CrcCHLCode(3) = &HE0

        CrcCHLCode(4) = &H0
        CrcCHLCode(5) = &H6
        ' Byte count 0x0C is 12, two bytes for each of the six registers announced in the count
        ' field.
        CrcCHLCode(6) = &HC
        CrcCHLCode(7) = &H0
        ' The value is read as hexadecimal, so a year of 13 becomes byte &H13 (decimal 19), one
        ' decimal digit per nibble. Only values of up to two digits fit in the byte. Each high
        ' byte of a register is 0.
        CrcCHLCode(8) = Val("&H" & Mv.Years & "&")
        CrcCHLCode(9) = &H0
        CrcCHLCode(10) = Val("&H" & Mv.Months & "&")
        CrcCHLCode(11) = &H0
        CrcCHLCode(12) = Val("&H" & Mv.Days & "&")
        CrcCHLCode(13) = &H0
        CrcCHLCode(14) = Val("&H" & Mv.Hours & "&")
        CrcCHLCode(15) = &H0
        CrcCHLCode(16) = Val("&H" & Mv.Minutes & "&")
        CrcCHLCode(17) = &H0
        CrcCHLCode(18) = Val("&H" & Mv.Seconds & "&")
        Dim Result As Long
        Result = LocalData.CRC(CrcCHLCode)
        str = Microsoft.VisualBasic.Right("0000" & Hex(Result), 4)
        Dim CRCL As Byte = Val("&H" & str.Substring(0, 2))
        Dim CRCH As Byte = Val("&H" & str.Substring(2, 2))
        ' Grows the array from 19 to 21 bytes; the checksum goes at 19 and 20.
        ReDim Preserve CrcCHLCode(20)
        CrcCHLCode(19) = CRCH
        CrcCHLCode(20) = CRCL
        Return CrcCHLCode
    End Function

    ''' <summary>''' 
 ''' 读数据
 ''' 发送：MODBUS|Addr|03|01|00|00|00|22|CRC L| CRC H|
 ''' 返回：MODBUS|Addr|03|01|00|CRC L| CRC H|
 ''' </summary>
    Public Function ReadData(ByVal Addr As Integer) As Byte()
        Dim str As String
        Dim CrcCHLCode() As Byte = New Byte(5) {}
        CrcCHLCode(0) = Addr
        CrcCHLCode(1) = &H3
        CrcCHLCode(2) = &H1
        CrcCHLCode(3) = &H0
        CrcCHLCode(4) = &H0
        ' Reads 0x24 (36) registers from 0x0100, which ends exactly at 0x0124, where ReadElecQ1
        ' begins.
        CrcCHLCode(5) = &H24
        Dim Result As Long
        Result = LocalData.CRC(CrcCHLCode)
        str = Microsoft.VisualBasic.Right("0000" & Hex(Result), 4)
        Dim CRCL As Byte = Val("&H" & str.Substring(0, 2))
        Dim CRCH As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve CrcCHLCode(7)
        CrcCHLCode(6) = CRCH
        CrcCHLCode(7) = CRCL
        Return CrcCHLCode
    End Function
    ''' <summary>''' 
 ''' 读取ABC总电度
 ''' 发送：MODBUS|Addr|03|01|00|00|00|22|CRC L| CRC H|
 ''' 返回：MODBUS|Addr|03|01|00|CRC L| CRC H|
 ''' </summary>
    Public Function ReadElecQ1(ByVal Addr As Integer) As Object
        Dim str As String
        Dim CrcCHLCode() As Byte = New Byte(5) {}
        CrcCHLCode(0) = Addr
        CrcCHLCode(1) = &H3
        CrcCHLCode(2) = &H1
        ' Start 0x0124 plus 8 registers ends at 0x012C, the start used by ReadElecQ2.
        CrcCHLCode(3) = &H24
        CrcCHLCode(4) = &H0
        CrcCHLCode(5) = &H8
        Dim Result As Long
        Result = LocalData.CRC(CrcCHLCode)
        str = Microsoft.VisualBasic.Right("0000" & Hex(Result), 4)
        Dim CRCL As Byte = Val("&H" & str.Substring(0, 2))
        Dim CRCH As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve CrcCHLCode(7)
        CrcCHLCode(6) = CRCH
        CrcCHLCode(7) = CRCL
        Return CrcCHLCode
    End Function
    ''' <summary>''' 
 ''' 读取A/B/C相电量
 ''' 发送：MODBUS|Addr|03|01|00|00|00|22|CRC L| CRC H|
 ''' 返回：MODBUS|Addr|03|01|00|CRC L| CRC H|
 ''' </summary>
    Public Function ReadElecQ2(ByVal Addr As Integer) As Object
        Dim str As String
        Dim CrcCHLCode() As Byte = New Byte(5) {}
        CrcCHLCode(0) = Addr
        CrcCHLCode(1) = &H3
        CrcCHLCode(2) = &H1
        ' Start 0x012C plus 0x66 (102) registers ends at 0x0192, the start used by ReadElecQ3.
        CrcCHLCode(3) = &H2C
        CrcCHLCode(4) = &H0
        CrcCHLCode(5) = &H66
        Dim Result As Long
        Result = LocalData.CRC(CrcCHLCode)
        str = Microsoft.VisualBasic.Right("0000" & Hex(Result), 4)
        Dim CRCL As Byte = Val("&H" & str.Substring(0, 2))
        Dim CRCH As Byte = Val("&H" & str.Substring(2, 2))

        ReDim Preserve CrcCHLCode(7)
        CrcCHLCode(6) = CRCH
        CrcCHLCode(7) = CRCL
        Return CrcCHLCode
    End Function
    ''' <summary>''' 
 ''' 读取分项电度
 ''' 发送：MODBUS|Addr|03|01|00|00|00|22|CRC L| CRC H|
 ''' 返回：MODBUS|Addr|03|01|00|CRC L| CRC H|
 ''' </summary>
    Public Function ReadElecQ3(ByVal Addr As Integer) As Object
        Dim str As String
        Dim CrcCHLCode() As Byte = New Byte(5) {}
        CrcCHLCode(0) = Addr
        CrcCHLCode(1) = &H3
        CrcCHLCode(2) = &H1
        ' Start 0x0192 plus 0x63 (99) registers ends at 0x01F5, the start used by ReadXWJ.
        CrcCHLCode(3) = &H92
        CrcCHLCode(4) = &H0
        CrcCHLCode(5) = &H63
        Dim Result As Long
        Result = LocalData.CRC(CrcCHLCode)
        str = Microsoft.VisualBasic.Right("0000" & Hex(Result), 4)
        Dim CRCL As Byte = Val("&H" & str.Substring(0, 2))
        Dim CRCH As Byte = Val("&H" & str.Substring(2, 2))

        ReDim Preserve CrcCHLCode(7)
        CrcCHLCode(6) = CRCH
        CrcCHLCode(7) = CRCL
        Return CrcCHLCode
    End Function
    ''' <summary>''' 
 ''' 读选家选时 
 ''' 发送：MODBUS|Addr|03|01|00|00|00|22|CRC L| CRC H|
 ''' 返回：MODBUS|Addr|03|01|00|CRC L| CRC H|
 ''' </summary>
    Public Function ReadXJXS(ByVal Addr As Integer) As Object
        Dim str As String
        Dim CrcCHLCode() As Byte = New Byte(5) {}
        CrcCHLCode(0) = Addr
        CrcCHLCode(1) = &H3
        CrcCHLCode(2) = &H0
        ' Reads two registers, 0x0009 and 0x000A.
        CrcCHLCode(3) = &H9
        CrcCHLCode(4) = &H0
        CrcCHLCode(5) = &H2
        Dim Result As Long
        Result = LocalData.CRC(CrcCHLCode)
        str = Microsoft.VisualBasic.Right("0000" & Hex(Result), 4)
        Dim CRCL As Byte = Val("&H" & str.Substring(0, 2))
        Dim CRCH As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve CrcCHLCode(7)
        CrcCHLCode(6) = CRCH
        CrcCHLCode(7) = CRCL
        Return CrcCHLCode
    End Function
   ''' <summary>''' 读取需量数据
   ''' </summary>
   ''' <param name="Addr"></param>
   ''' <returns></returns>
    Public Function ReadXWJ(ByVal Addr As Integer) As Object
        Dim str As String
        Dim CrcCHLCode() As Byte = New Byte(5) {}
        CrcCHLCode(0) = Addr
        CrcCHLCode(1) = &H3
        CrcCHLCode(2) = &H1
        ' Eight registers from 0x01F5.
        CrcCHLCode(3) = &HF5
        CrcCHLCode(4) = &H0
        CrcCHLCode(5) = &H8
        Dim Result As Long
        Result = LocalData.CRC(CrcCHLCode)
        str = Microsoft.VisualBasic.Right("0000" & Hex(Result), 4)
        Dim CRCL As Byte = Val("&H" & str.Substring(0, 2))
        Dim CRCH As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve CrcCHLCode(7)
        CrcCHLCode(6) = CRCH
        CrcCHLCode(7) = CRCL
        Return CrcCHLCode
    End Function
    ''' <summary>''' 
 ''' 12.读步冲当前数据(读 UabUbcUca)
 ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadMAX(ByVal Addr As Integer) As Object
        Dim str As String
        Dim CrcCHLCode() As Byte = New Byte(5) {}
        CrcCHLCode(0) = Addr
        CrcCHLCode(1) = &H3
        ' 0x77 (119) registers from 0x0200, ending at 0x0277, where ReadMin starts.
        CrcCHLCode(2) = &H2
        CrcCHLCode(3) = &H0
        CrcCHLCode(4) = &H0
        CrcCHLCode(5) = &H77
        Dim Result As Long
        Result = LocalData.CRC(CrcCHLCode)
        str = Microsoft.VisualBasic.Right("0000" & Hex(Result), 4)
        Dim CRCL As Byte = Val("&H" & str.Substring(0, 2))
        Dim CRCH As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve CrcCHLCode(7)
        CrcCHLCode(6) = CRCH
        CrcCHLCode(7) = CRCL
        Return CrcCHLCode
    End Function
    ''' <summary>''' 
 ''' 13.读失压当前数据
 ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadMin(ByVal Addr As Integer) As Object
        Dim str As String
        Dim CrcCHLCode() As Byte = New Byte(5) {}
        CrcCHLCode(0) = Addr
        CrcCHLCode(1) = &H3
        CrcCHLCode(2) = &H2
        ' 0x0277 plus 119 registers ends at 0x02EE, the start used by ReadWarn.
        CrcCHLCode(3) = &H77
        CrcCHLCode(4) = &H0
        CrcCHLCode(5) = &H77
        Dim Result As Long
        Result = LocalData.CRC(CrcCHLCode)
        str = Microsoft.VisualBasic.Right("0000" & Hex(Result), 4)
        Dim CRCL As Byte = Val("&H" & str.Substring(0, 2))
        Dim CRCH As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve CrcCHLCode(7)
        CrcCHLCode(6) = CRCH
        CrcCHLCode(7) = CRCL
        Return CrcCHLCode
    End Function
    ''' <summary>''' 
 ''' 读取告警数据
 ''' 
 ''' 发送MODBUS|Addr|03|02|EE|00|49|CRC L| CRC H|
 ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadWarn(ByVal Addr As Integer) As Object
        Dim str As String
        Dim CrcCHLCode() As Byte = New Byte(5) {}
        CrcCHLCode(0) = Addr
        CrcCHLCode(1) = &H3
        CrcCHLCode(2) = &H2
        ' 0x49 (73) registers from 0x02EE.
        CrcCHLCode(3) = &HEE
        CrcCHLCode(4) = &H0
        CrcCHLCode(5) = &H49
        Dim Result As Long
        Result = LocalData.CRC(CrcCHLCode)
        str = Microsoft.VisualBasic.Right("0000" & Hex(Result), 4)
        Dim CRCL As Byte = Val("&H" & str.Substring(0, 2))
        Dim CRCH As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve CrcCHLCode(7)
        CrcCHLCode(6) = CRCH
        CrcCHLCode(7) = CRCL
        Return CrcCHLCode
    End Function

    ''' <summary>''' 
 ''' 读取开入
 ''' 发送 : MODBUS|Addr|02|Frame1|00|00|00|02|CRC L|CRC H|
 ''' 返回：MODBUS|Addr|02|01|STATE|CRC L|CRC H|，STATE为1表示为合，0表示为分
 ''' </summary>
    Public Function ReadSwitch(ByVal Addr As Byte, ByVal index As Integer) As Byte()
        Dim str As String
        Dim CrcCHLCode() As Byte = New Byte(5) {}
        CrcCHLCode(0) = Addr
        ' The function code is derived from index: 0 gives 01 (read coils) and 1 gives 02 (read
        ' discrete inputs). Two points are read from address 0. index must keep 1 + index within a
        ' byte.
        CrcCHLCode(1) = &H1 + index
        CrcCHLCode(2) = &H0
        CrcCHLCode(3) = &H0
        CrcCHLCode(4) = &H0
        CrcCHLCode(5) = &H2
        Dim Result As Long
        Result = LocalData.CRC(CrcCHLCode)
        str = Microsoft.VisualBasic.Right("0000" & Hex(Result), 4)
        Dim CRCL As Byte = Val("&H" & str.Substring(0, 2))
        Dim CRCH As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve CrcCHLCode(7)
        CrcCHLCode(6) = CRCH
        CrcCHLCode(7) = CRCL
        Return CrcCHLCode
    End Function
    ''' <summary>''' 
 ''' 用于开出
 ''' 发送 MODBUS|Addr|05|AE|0E|00|00|CRC L|CRC H|（其中 无符号2字节整数为开入索引，00+索引为低字节，索引/256 为高字节）（启用开出）
 ''' 发送 MODBUS|Addr|05|AE|0E|FF|00|CRC L|CRC H|（无符号2字节整数为开入索引，00+索引为低字节，索引/256 为高字节）（关闭开出）
 ''' 返回：MODBUS|Addr|05|AE|0E|00|00|CRC L|CRC H|（无符号2字节整数为开入索引，00+索引为低字节，索引/256 为高字节）（启用开出）
 ''' 返回：MODBUS|Addr|05|AE|0E|FF|00|CRC L|CRC H|（无符号2字节整数为开入索引，00+索引为低字节，索引/256 为高字节）（关闭开出）
 ''' </summary>
    Public Function SetSwitchState(ByVal Addr As Integer, ByVal index As Integer, ByVal IsOn As Boolean) As Byte()
        Dim str As String
        Dim CrcCHLCode() As Byte = New Byte(5) {}
        CrcCHLCode(0) = Addr
        CrcCHLCode(1) = &H5
        ' The coil address is index split big-endian. Example: index 300 gives 300 \ 256 = 1 and
        ' 300 Mod 256 = 44, so the bytes are 01 2C. index must lie in 0..65535 for both parts to
        ' fit a byte.
        CrcCHLCode(2) = index \ &H100
        CrcCHLCode(3) = index Mod &H100
        If IsOn Then
            ' Modbus function 05 takes FF 00 to switch a coil on and 00 00 to switch it off. The
            ' low byte at position 5 is 0 in both cases.
            CrcCHLCode(4) = &HFF
        Else
            CrcCHLCode(4) = &H0
        End If
        CrcCHLCode(5) = 0

        Dim Result As Long
        Result = LocalData.CRC(CrcCHLCode)
        str = Microsoft.VisualBasic.Right("0000" & Hex(Result), 4)
        Dim CRCL As Byte = Val("&H" & str.Substring(0, 2))
        Dim CRCH As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve CrcCHLCode(7)
        CrcCHLCode(6) = CRCH
        CrcCHLCode(7) = CRCL
        Return CrcCHLCode
    End Function
    ''' <summary>''' 
 ''' 读电量参数
 ''' 发送：MODBUS|Addr|03|00|00|00|10|CRC L| CRC H|
 ''' 返回：MODBUS|Addr|03|00|10|参数1到参数16|CRC L| CRC H|（返回字节数）
 ''' </summary>
    Public Function ReadElec(ByVal Addr As Integer) As Object
        Dim str As String
        Dim CrcCHLCode() As Byte = New Byte(5) {}
        CrcCHLCode(0) = Addr
        CrcCHLCode(1) = &H3
        CrcCHLCode(2) = &H0
        ' Sixteen registers from 0x0020, the same block that SetElec writes.
        CrcCHLCode(3) = &H20
        CrcCHLCode(4) = &H0
        CrcCHLCode(5) = &H10
        Dim Result As Long
        Result = LocalData.CRC(CrcCHLCode)
        str = Microsoft.VisualBasic.Right("0000" & Hex(Result), 4)
        Dim CRCL As Byte = Val("&H" & str.Substring(0, 2))
        Dim CRCH As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve CrcCHLCode(7)
        CrcCHLCode(6) = CRCH
        CrcCHLCode(7) = CRCL
        Return CrcCHLCode
    End Function
    ''' <summary>''' 
 ''' 0080-0090 开关率参数
 ''' 发送： MODBUS|Addr|03|00|50|00|10|CRC L| CRC H|
 ''' 返回： MODBUS|Addr|03|00|10|参数1到参数16|CRC L| CRC H|（返回字节数）
 ''' </summary>
    Public Function ReadKGLElec(ByVal Addr As Integer) As Object
        Dim str As String
        Dim CrcCHLCode() As Byte = New Byte(5) {}
        CrcCHLCode(0) = Addr
        CrcCHLCode(1) = &H3
        CrcCHLCode(2) = &H0
        ' Sixteen registers from 0x0050, the block that ClearKGElec zeroes.
        CrcCHLCode(3) = &H50
        CrcCHLCode(4) = &H0
        CrcCHLCode(5) = &H10
        Dim Result As Long
        Result = LocalData.CRC(CrcCHLCode)
        str = Microsoft.VisualBasic.Right("0000" & Hex(Result), 4)
        Dim CRCL As Byte = Val("&H" & str.Substring(0, 2))
        Dim CRCH As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve CrcCHLCode(7)
        CrcCHLCode(6) = CRCH
        CrcCHLCode(7) = CRCL
        Return CrcCHLCode
    End Function
    ''' <summary>''' 
 ''' 0010-008f区参数
 ''' 发送：MODBUS|Addr|03|00|04|00|18|CRC L| CRC H|
 ''' 返回：MODBUS|Addr|03|00|18|参数1到参数24|CRC L| CRC H|（返回字节数）
 ''' </summary>
    Public Function ReadPara(ByVal Addr As Integer) As Object
        Dim str As String
        Dim CrcCHLCode() As Byte = New Byte(5) {}
        CrcCHLCode(0) = Addr
        CrcCHLCode(1) = &H3
        CrcCHLCode(2) = &H0
        ' 0x18 (24) registers from 0x0004, which covers the 18 registers written by SetPara.
        CrcCHLCode(3) = &H4
        CrcCHLCode(4) = &H0
        CrcCHLCode(5) = &H18
        Dim Result As Long
        Result = LocalData.CRC(CrcCHLCode)
        str = Microsoft.VisualBasic.Right("0000" & Hex(Result), 4)
        Dim CRCL As Byte = Val("&H" & str.Substring(0, 2))
        Dim CRCH As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve CrcCHLCode(7)
        CrcCHLCode(6) = CRCH
        CrcCHLCode(7) = CRCL
        Return CrcCHLCode
    End Function
    ''' <summary>''' 
 ''' 设置0010-008f区参数
 ''' 发送：MODBUS|Addr|10|00|04|00|12|24|00|参数1|00|参数2|00|参数3|参数4|参数5|00|参数6|00|参数7|00|参数8|参数9|参数10|00|00|参数11|00|参数12|00|参数13|参数14|参数15|00|00|CRC L| CRC H|
 ''' 返回：MODBUS|Addr|10|00|04|00|12|CRC L| CRC H|
 ''' </summary>
    Public Function SetPara(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Object
        Dim str As String
        ' The body is 43 bytes: seven header bytes plus 36 data bytes, which is 18 registers of
        ' two bytes each.
        Dim CrcCHLCode() As Byte = New Byte(42) {}
        CrcCHLCode(0) = Addr
        CrcCHLCode(1) = &H10
        CrcCHLCode(2) = &H0
        CrcCHLCode(3) = &H4
        CrcCHLCode(4) = &H0
        ' Count 0x12 (18) registers and byte count 0x24 (36); the data slots 7..42 must stay
        ' exactly 36 bytes long, or these two header bytes no longer match.
        CrcCHLCode(5) = &H12
        CrcCHLCode(6) = &H24
        CrcCHLCode(7) = 0
        CrcCHLCode(8) = Mv.Addr
        CrcCHLCode(9) = 0
        ' The baud-rate index is offset by 3 before sending, so index 0 goes out as 3.
        CrcCHLCode(10) = Mv.BtlIndex485 + 3
        CrcCHLCode(11) = 0
        CrcCHLCode(12) = Mv.BtlIndex232 + 3
        ' Ubb is split into a big-endian high byte and low byte; a value of 600 gives 02 58. Each
        ' Mv field split this way must lie in 0..65535.
        CrcCHLCode(13) = Mv.Ubb \ &H100
        CrcCHLCode(14) = Mv.Ubb Mod &H100
        CrcCHLCode(15) = Mv.Ibb \ &H100
        CrcCHLCode(16) = Mv.Ibb Mod &H100
        Dim tempstr = ""
        If Mv.VLNindex = 0 Then tempstr += "00"
        If Mv.VLNindex = 1 Then tempstr += "01"
        If Mv.VLNindex = 2 Then tempstr += "10"
        ' The VLN pattern is padded to four 0/1 characters; VLNindex 2 gives "0010". An index
        ' outside 0..2 leaves only "00" to pass to LocalData.BCDToHex.
        tempstr = "00" & tempstr
        tempstr = LocalData.BCDToHex(tempstr)
        CrcCHLCode(17) = 0
        CrcCHLCode(18) = Val("&H" & tempstr & "&")
        tempstr = ""
        ' Each phase flag contributes one character, C then B then A, with "0" when true and "1"
        ' when false. With only IAfx false the pattern is "0001". Bytes 19 and 20 share one
        ' register, with no zero high byte.
        If Mv.ICfx = True Then tempstr += "0" Else tempstr += "1"
        If Mv.IBfx = True Then tempstr += "0" Else tempstr += "1"
        If Mv.IAfx = True Then tempstr += "0" Else tempstr += "1"
        tempstr = "0" & tempstr
        tempstr = LocalData.BCDToHex(tempstr)
        CrcCHLCode(19) = Val("&H" & tempstr & "&")
        tempstr = ""
        ' ICTindex 0..2 maps to a two-character pattern padded to four, like VLNindex; it fills
        ' the low byte of the register started at byte 19.
        If Mv.ICTindex = 0 Then tempstr += "00"
        If Mv.ICTindex = 1 Then tempstr += "01"
        If Mv.ICTindex = 2 Then tempstr += "10"
        tempstr = "00" & tempstr
        tempstr = LocalData.BCDToHex(tempstr)
        CrcCHLCode(20) = Val("&H" & tempstr & "&")
        ' UpdateTime is parsed with Val and scaled by 10 before the split. Example: "1.5" gives
        ' 15, sent as 00 0F.
        CrcCHLCode(21) = Val(Mv.UpdateTime) * 10 \ &H100
        CrcCHLCode(22) = Val(Mv.UpdateTime) * 10 Mod &H100
        tempstr = ""
        ' ElecMC1index 0..8 becomes its four-character binary form, so 5 gives "0101". Any other
        ' index leaves the string empty before BCDToHex.
        If Mv.ElecMC1index = 0 Then tempstr += "0000"
        If Mv.ElecMC1index = 1 Then tempstr += "0001"
        If Mv.ElecMC1index = 2 Then tempstr += "0010"
        If Mv.ElecMC1index = 3 Then tempstr += "0011"
        If Mv.ElecMC1index = 4 Then tempstr += "0100"
        If Mv.ElecMC1index = 5 Then tempstr += "0101"
        If Mv.ElecMC1index = 6 Then tempstr += "0110"
        If Mv.ElecMC1index = 7 Then tempstr += "0111"
        If Mv.ElecMC1index = 8 Then tempstr += "1000"
        tempstr = LocalData.BCDToHex(tempstr)
        CrcCHLCode(23) = 0
        CrcCHLCode(24) = Val("&H" & tempstr & "&")
        tempstr = ""
        If Mv.ElecMC2index = 0 Then tempstr += "0000"
        If Mv.ElecMC2index = 1 Then tempstr += "0001"
        If Mv.ElecMC2index = 2 Then tempstr += "0010"
        If Mv.ElecMC2index = 3 Then tempstr += "0011"
        If Mv.ElecMC2index = 4 Then tempstr += "0100"
        If Mv.ElecMC2index = 5 Then tempstr += "0101"
        If Mv.ElecMC2index = 6 Then tempstr += "0110"
        If Mv.ElecMC2index = 7 Then tempstr += "0111"
        If Mv.ElecMC2index = 8 Then tempstr += "1000"
        tempstr = LocalData.BCDToHex(tempstr)
        CrcCHLCode(25) = 0
        CrcCHLCode(26) = Val("&H" & tempstr & "&")
        CrcCHLCode(27) = 0
        ' Each relay flag takes one register as 0 or 1, followed by its setting value in the next
        ' register, high byte first.
        If Mv.JDQMC(0) = False Then CrcCHLCode(28) = 0
        If Mv.JDQMC(0) = True Then CrcCHLCode(28) = 1
        CrcCHLCode(29) = Mv.JDQMCData(0) \ &H100
        CrcCHLCode(30) = Mv.JDQMCData(0) Mod &H100
        CrcCHLCode(31) = 0
        If Mv.JDQMC(1) = False Then CrcCHLCode(32) = 0
        If Mv.JDQMC(1) = True Then CrcCHLCode(32) = 1
        CrcCHLCode(33) = Mv.JDQMCData(1) \ &H100
        CrcCHLCode(34) = Mv.JDQMCData(1) Mod &H100
        ' The last four registers, from byte 35 to byte 42, carry CrcTime, BgLightTime, ProtectPWD
        ' and TestTime, each split high/low.
        CrcCHLCode(35) = Mv.CrcTime \ &H100
        CrcCHLCode(36) = Mv.CrcTime Mod &H100
        CrcCHLCode(37) = Mv.BgLightTime \ &H100
        CrcCHLCode(38) = Mv.BgLightTime Mod &H100
        CrcCHLCode(39) = Mv.ProtectPWD \ &H100
        CrcCHLCode(40) = Mv.ProtectPWD Mod &H100
        CrcCHLCode(41) = Mv.TestTime \ &H100
        CrcCHLCode(42) = Mv.TestTime Mod &H100
        Dim Result As Long
        Result = LocalData.CRC(CrcCHLCode)
        str = Microsoft.VisualBasic.Right("0000" & Hex(Result), 4)
        Dim CRCL As Byte = Val("&H" & str.Substring(0, 2))
        Dim CRCH As Byte = Val("&H" & str.Substring(2, 2))
        ' The checksum takes positions 43 and 44, giving a 45-byte frame.
        ReDim Preserve CrcCHLCode(44)
        CrcCHLCode(43) = CRCH
        CrcCHLCode(44) = CRCL
        Return CrcCHLCode
    End Function

    ''' <summary>''' 
 ''' 设置开关率
 ''' 发送：
 ''' MODBUS|Addr|10|00|18|00|04|08|00|JDQMC3|00|JDQMC3数 据高位|JDQMC3数 据低位|00|JDQMC4|00|JDQMC4数 据高位|JDQMC4数 据低位|CRC L| CRC H|
 ''' JDQMC：继电器名称 0：失压继电器 1：保留
 ''' 返回：
 ''' MODBUS|Addr|10|00|04|00|12|CRC L| CRC H|
 ''' </summary>
    Public Function SetKGL(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Object
        Dim str As String
        ' Body of 15 bytes: seven header bytes (write 0x10, start 0x0018, four registers, eight
        ' data bytes) plus 8 data bytes for relays 2 and 3.
        Dim CrcCHLCode() As Byte = New Byte(14) {}
        CrcCHLCode(0) = Addr
        CrcCHLCode(1) = &H10
        CrcCHLCode(2) = &H0
        CrcCHLCode(3) = &H18
        CrcCHLCode(4) = &H0
        CrcCHLCode(5) = &H4
        CrcCHLCode(6) = &H8
        CrcCHLCode(7) = &H0
        ' Relay 2 uses the same layout as relays 0 and 1 in SetPara: a 0/1 flag register, then its
        ' value register.
        If Mv.JDQMC(2) = False Then CrcCHLCode(8) = 0
        If Mv.JDQMC(2) = True Then CrcCHLCode(8) = 1
        CrcCHLCode(9) = Mv.JDQMCData(2) \ &H100
        CrcCHLCode(10) = Mv.JDQMCData(2) Mod &H100
        CrcCHLCode(11) = &H0
        If Mv.JDQMC(3) = False Then CrcCHLCode(12) = 0
        If Mv.JDQMC(3) = True Then CrcCHLCode(12) = 1
        CrcCHLCode(13) = Mv.JDQMCData(3) \ &H100
        CrcCHLCode(14) = Mv.JDQMCData(3) Mod &H100
        Dim Result As Long
        Result = LocalData.CRC(CrcCHLCode)
        str = Microsoft.VisualBasic.Right("0000" & Hex(Result), 4)
        Dim CRCL As Byte = Val("&H" & str.Substring(0, 2))
        Dim CRCH As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve CrcCHLCode(16)
        CrcCHLCode(15) = CRCH
        CrcCHLCode(16) = CRCL
        Return CrcCHLCode
    End Function
    ''' <summary>''' 
 ''' 设置电量数据
 ''' 发送：
 ''' MODBUS|Addr|10|00|20|00|10|参数1到参数16|CRC L| CRC H|
 ''' MODBUS|Addr|10|00|20 + 2 * Index|00|02|04|00|00|00|00|CRC L| CRC H|（清除Index指定的行）,如果是清除全部的话，Index为8
 ''' 返回：
 ''' MODBUS|Addr|10|00|04|00|12|CRC L| CRC H|
 ''' </summary>
    Public Function SetElec(ByVal Addr As Integer, ByVal Mv As ModuleValue, ByVal Index As Integer) As Object
        Dim str As String
        Dim CrcCHLCode() As Byte
        ' Index 8 selects a full write of all 16 registers at 0x0020. Any other Index writes zeros
        ' to the two registers 0x20 + 2 * Index, so Index 0..7 together cover 0x20..0x2F.
        If Index = 8 Then
            ReDim CrcCHLCode(38)
            CrcCHLCode(0) = Addr
            CrcCHLCode(1) = &H10
            CrcCHLCode(2) = &H0
            CrcCHLCode(3) = &H20
            CrcCHLCode(4) = &H0
            CrcCHLCode(5) = &H10
            CrcCHLCode(6) = &H20
            ' The 32 data bytes come from SetElecStr, two hex characters each; byte i uses
            ' characters 2i+1 and 2i+2, so the string must supply 64 hex characters.
            For i = 0 To 31
                CrcCHLCode(i + 7) = "&H" & Mid(Mv.SetElecStr, 2 * i + 1, 2)
            Next
            Dim Result As Long
            Result = LocalData.CRC(CrcCHLCode)
            str = Microsoft.VisualBasic.Right("0000" & Hex(Result), 4)
            Dim CRCL As Byte = Val("&H" & str.Substring(0, 2))
            Dim CRCH As Byte = Val("&H" & str.Substring(2, 2))
            ReDim Preserve CrcCHLCode(40)
            CrcCHLCode(39) = CRCH
            CrcCHLCode(40) = CRCL
        Else
            ' The clear frame is 11 bytes before the checksum: header, count 2, byte count 4, and
            ' four zero bytes.
            ReDim CrcCHLCode(10)
            CrcCHLCode(0) = Addr
            CrcCHLCode(1) = &H10
            CrcCHLCode(2) = &H0
            ' Example: Index 3 targets register 0x26 and 0x27.
            CrcCHLCode(3) = &H20 + Index * 2
            CrcCHLCode(4) = &H0
            CrcCHLCode(5) = &H2
            CrcCHLCode(6) = &H4
            CrcCHLCode(7) = &H0
            CrcCHLCode(8) = &H0
            CrcCHLCode(9) = &H0
            CrcCHLCode(10) = &H0
            Dim Result As Long
            Result = LocalData.CRC(CrcCHLCode)
            str = Microsoft.VisualBasic.Right("0000" & Hex(Result), 4)
            Dim CRCL As Byte = Val("&H" & str.Substring(0, 2))
            Dim CRCH As Byte = Val("&H" & str.Substring(2, 2))
            ReDim Preserve CrcCHLCode(12)
            CrcCHLCode(11) = CRCH
            CrcCHLCode(12) = CRCL
        End If
        Return CrcCHLCode
    End Function
    ''' <summary>''' 
 ''' 清零开关率
 ''' 发送：
 ''' MODBUS|Addr|10|00|50|00|10|20|00个字00|CRC L| CRC H|
 ''' 返回：
 ''' MODBUS|Addr|10|00|50|00|10|CRC L| CRC H|
 ''' </summary>
    Public Function ClearKGElec(ByVal Addr As Integer) As Object
        Dim str As String
        ' Same 39-byte layout as the full SetElec write, but at 0x0050 and with all 32 data bytes
        ' zero.
        Dim CrcCHLCode() As Byte = New Byte(38) {}
        CrcCHLCode(0) = Addr
        CrcCHLCode(1) = &H10
        CrcCHLCode(2) = &H0
        CrcCHLCode(3) = &H50
        CrcCHLCode(4) = &H0
        CrcCHLCode(5) = &H10
        CrcCHLCode(6) = &H20
        ' Slots 7..38 are filled explicitly; a new Byte array already holds zeros, so the loop
        ' restates that value.
        For i = 0 To 31
            CrcCHLCode(i + 7) = 0
        Next
        Dim Result As Long
        Result = LocalData.CRC(CrcCHLCode)
        str = Microsoft.VisualBasic.Right("0000" & Hex(Result), 4)
        Dim CRCL As Byte = Val("&H" & str.Substring(0, 2))
        Dim CRCH As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve CrcCHLCode(40)
        CrcCHLCode(39) = CRCH
        CrcCHLCode(40) = CRCL
        Return CrcCHLCode
    End Function
    ''' <summary>''' 
 ''' 15.读告警设置
 ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadWarnSet(ByVal Addr As Integer) As Object
        Dim str As String
        Dim CrcCHLCode() As Byte = New Byte(5) {}
        CrcCHLCode(0) = Addr
        CrcCHLCode(1) = &H3
        CrcCHLCode(2) = &H0
        ' 0x1F (31) registers from 0x0030.
        CrcCHLCode(3) = &H30
        CrcCHLCode(4) = &H0
        CrcCHLCode(5) = &H1F
        Dim Result As Long
        Result = LocalData.CRC(CrcCHLCode)
        str = Microsoft.VisualBasic.Right("0000" & Hex(Result), 4)
        Dim CRCL As Byte = Val("&H" & str.Substring(0, 2))
        Dim CRCH As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve CrcCHLCode(7)
        CrcCHLCode(6) = CRCH
        CrcCHLCode(7) = CRCL
        Return CrcCHLCode
    End Function
End Class
