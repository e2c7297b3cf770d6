' Builds Modbus RTU request frames for a device at a given bus address and returns them as byte
' arrays; nothing here sends a frame or parses a reply. Each method writes the address byte, a
' function code, a big-endian start register, and a big-endian count or value. It then asks
' LocalData.CRC for a check value over those bytes and appends it low byte first. Function code
' 0x03 reads a block of registers, 0x10 writes one, 0x05 sets a single coil, and ReadSwitch takes
' its code from its index. Setters pack ModuleValue fields into 16-bit big-endian registers, and
' several readers cover the same ranges the setters write. None of these methods reads or writes
' shared state, so they can be called in any order.
Partial Public Class EX8SwitchOut2Driver

#Region "最终校准（0x5000-05ff)"

    ''' <summary>
    ''' 集中器查询电能表数据
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SearchSingleCmd(Addr As Integer) As Byte()

        ' The request reads 9 registers starting at register 0x0000. Bytes 2–3 hold the start
        ' register and bytes 4–5 hold the count, both high byte first. Addr is narrowed into a
        ' Byte, so a value outside 0–255 raises OverflowException here.
        Dim myDataSend As Byte() = New Byte(5) {}
        myDataSend(0) = Addr
        myDataSend(1) = &H3
        myDataSend(2) = 0
        myDataSend(3) = 0
        myDataSend(4) = 0
        myDataSend(5) = 9
        ' The check value has to be computed while the array still holds only the six payload
        ' bytes. Extending the array first would pull the two empty check slots into the
        ' calculation.
        Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
        Dim StrResult As String = ""
        ' This pads the hex text to at least four digits and keeps the last four, so only the low
        ' 16 bits of the Long count. For example, a value of &H1A3 becomes "01A3", which gives a
        ' high byte of &H01 and a low byte of &HA3.
        StrResult = Right("0000" + Hex(crc), 4)
        Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
        Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
        ' ReDim Preserve keeps bytes 0–5 and adds two slots. The low check byte goes first, at
        ' index 6, and the high byte follows, so the frame ends A3 01 for the example above.
        ReDim Preserve myDataSend(7) '重新定义接收数据的长度
        myDataSend(6) = LResult
        myDataSend(7) = HResult
        Return myDataSend
    End Function

    ''' <summary>
    ''' 校准时读取内部时钟
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadTime(Addr As Integer) As Byte()

        ' The request reads 6 registers at 0x00E0. This is the same block that SetTime writes, so
        ' a reply can be compared against the values just set.
        Dim myDataSend As Byte() = New Byte(5) {}
        myDataSend(0) = Addr
        myDataSend(1) = &H3
        myDataSend(2) = 0
        myDataSend(3) = &HE0
        myDataSend(4) = 0
        myDataSend(5) = 6
        Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
        Dim StrResult As String = ""
        StrResult = Right("0000" + Hex(crc), 4)
        Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
        Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
        ReDim Preserve myDataSend(7) '重新定义接收数据的长度
        myDataSend(6) = LResult
        myDataSend(7) = HResult
        Return myDataSend
    End Function
    ''' <summary>
    ''' 校准时设置内部时钟
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetTime(Addr As Integer, Mv As ModuleValue) As Byte()

        ' This builds a 0x10 write of 6 registers starting at 0x00E0. Bytes 7–18 carry one
        ' register each for year, month, day, hour, minute and second, with the high byte zero.
        Dim myDataSend As Byte() = New Byte(18) {}
        myDataSend(0) = Addr
        myDataSend(1) = &H10
        myDataSend(2) = 0
        myDataSend(3) = &HE0
        myDataSend(4) = 0
        myDataSend(5) = 6
        ' The byte count of 12 is 6 registers times 2 bytes. It must match the number of data
        ' bytes that follow, at indexes 7 to 18.
        myDataSend(6) = 12
        myDataSend(7) = 0
        ' The field text is read as hex, so "24" becomes &H24 (36) rather than 24, and each digit
        ' lands in its own nibble. The text must stay within two hex digits: "2024" would yield
        ' &H2024, which CByte rejects with an OverflowException.
        myDataSend(8) = CByte(Val("&H" + Mv.Years + "&")) '20
        myDataSend(9) = 0
        myDataSend(10) = CByte(Val("&H" + Mv.Months + "&")) '8
        myDataSend(11) = 0
        myDataSend(12) = CByte(Val("&H" + Mv.Days + "&")) '24
        myDataSend(13) = 0
        myDataSend(14) = CByte(Val("&H" + Mv.Hours + "&")) '15
        myDataSend(15) = 0
        myDataSend(16) = CByte(Val("&H" + Mv.Minutes + "&")) '40
        myDataSend(17) = 0
        myDataSend(18) = CByte(Val("&H" + Mv.Seconds + "&")) '00
        Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
        Dim StrResult As String = ""
        StrResult = Right("0000" + Hex(crc), 4)
        Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
        Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
        ' The array grows to 21 bytes, putting the check bytes at indexes 19 and 20 after the 19
        ' payload bytes.
        ReDim Preserve myDataSend(20) '重新定义接收数据的长度
        myDataSend(19) = LResult
        myDataSend(20) = HResult
        Return myDataSend
    End Function
    ''' <summary>
    ''' 读取实时数据
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadData(Addr As Integer) As Byte()

        ' The request reads 0x24 (36) registers starting at 0x0100.
        Dim myDataSend As Byte() = New Byte(5) {}
        myDataSend(0) = Addr
        myDataSend(1) = &H3
        myDataSend(2) = &H1
        myDataSend(3) = 0
        myDataSend(4) = 0
        myDataSend(5) = &H24
        Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
        Dim StrResult As String = ""
        StrResult = Right("0000" + Hex(crc), 4)
        Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
        Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
        ReDim Preserve myDataSend(7) '重新定义接收数据的长度
        myDataSend(6) = LResult
        myDataSend(7) = HResult
        Return myDataSend
    End Function

#Region "第一象限总有功功率"
    ''' <summary>
    ''' 读取第一象限有功功率
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadElecQ1(Addr As Integer)
        ' No return type is declared, so callers receive an Object that holds the Byte array. The
        ' request reads 8 registers starting at 0x0124.
        Dim myDataSend As Byte() = New Byte(5) {}
        myDataSend(0) = Addr
        myDataSend(1) = &H3
        myDataSend(2) = &H1
        myDataSend(3) = &H24
        myDataSend(4) = 0
        myDataSend(5) = 8
        Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
        Dim StrResult As String = ""
        StrResult = Right("0000" + Hex(crc), 4)
        Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
        Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
        ReDim Preserve myDataSend(7) '重新定义接收数据的长度
        myDataSend(6) = LResult
        myDataSend(7) = HResult
        Return myDataSend
    End Function
#End Region

#Region "第二象限总有功功率"
    ''' <summary>
    ''' 读取第二象限有功功率
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadElecQ2(Addr As Integer)
        ' The request reads 0x66 (102) registers starting at 0x012C. Like the other methods
        ' without a declared type, it hands back the frame as an Object.
        Dim myDataSend As Byte() = New Byte(5) {}
        myDataSend(0) = Addr
        myDataSend(1) = &H3
        myDataSend(2) = &H1
        myDataSend(3) = &H2C
        myDataSend(4) = 0
        myDataSend(5) = &H66
        Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
        Dim StrResult As String = ""
        StrResult = Right("0000" + Hex(crc), 4)
        Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
        Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
        ReDim Preserve myDataSend(7) '重新定义接收数据的长度
        myDataSend(6) = LResult
        myDataSend(7) = HResult
        Return myDataSend
    End Function
#End Region

#Region "第三象限总有功功率"
    ''' <summary>
    ''' 读取第三象限有功功率
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadElecQ3(Addr As Integer)
        ' The request reads 0x63 (99) registers starting at 0x0192.
        Dim myDataSend As Byte() = New Byte(5) {}
        myDataSend(0) = Addr
        myDataSend(1) = &H3
        myDataSend(2) = &H1
        myDataSend(3) = &H92
        myDataSend(4) = 0
        myDataSend(5) = &H63
        Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
        Dim StrResult As String = ""
        StrResult = Right("0000" + Hex(crc), 4)
        Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
        Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
        ReDim Preserve myDataSend(7) '重新定义接收数据的长度
        myDataSend(6) = LResult
        myDataSend(7) = HResult
        Return myDataSend
    End Function
#End Region

#Region "相角相位和功率因数（0x09)"
    ''' <summary>
    ''' 读取相角相位和功率因数
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadXJXS(Addr As Integer)
        ' The request reads just 2 registers starting at 0x0009.
        Dim myDataSend As Byte() = New Byte(5) {}
        myDataSend(0) = Addr
        myDataSend(1) = &H3
        myDataSend(2) = &H0
        myDataSend(3) = &H9
        myDataSend(4) = 0
        myDataSend(5) = &H2
        Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
        Dim StrResult As String = ""
        StrResult = Right("0000" + Hex(crc), 4)
        Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
        Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
        ReDim Preserve myDataSend(7) '重新定义接收数据的长度
        myDataSend(6) = LResult
        myDataSend(7) = HResult
        Return myDataSend
    End Function
#End Region

#Region "相位/角度（0x01f5)"
    ''' <summary>
    ''' 读取相位角度
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadXWJ(Addr As Integer)
        ' The request reads 8 registers starting at 0x01F5.
        Dim myDataSend As Byte() = New Byte(5) {}
        myDataSend(0) = Addr
        myDataSend(1) = &H3
        myDataSend(2) = &H1
        myDataSend(3) = &HF5
        myDataSend(4) = 0
        myDataSend(5) = &H8
        Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
        Dim StrResult As String = ""
        StrResult = Right("0000" + Hex(crc), 4)
        Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
        Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
        ReDim Preserve myDataSend(7) '重新定义接收数据的长度
        myDataSend(6) = LResult
        myDataSend(7) = HResult
        Return myDataSend
    End Function
#End Region

#Region "最大最小值(0x0200 0x0277)"
    ''' <summary>
    ''' 读取最大值
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadMAX(Addr As Integer)
        ' The request reads 0x77 (119) registers starting at 0x0200. Since 0x0200 + 0x77 = 0x0277,
        ' this block ends exactly where ReadMin's block begins.
        Dim myDataSend As Byte() = New Byte(5) {}
        myDataSend(0) = Addr
        myDataSend(1) = &H3
        myDataSend(2) = &H2
        myDataSend(3) = &H0
        myDataSend(4) = 0
        myDataSend(5) = &H77
        Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
        Dim StrResult As String = ""
        StrResult = Right("0000" + Hex(crc), 4)
        Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
        Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
        ReDim Preserve myDataSend(7) '重新定义接收数据的长度
        myDataSend(6) = LResult
        myDataSend(7) = HResult
        Return myDataSend
    End Function
    ''' <summary>
    ''' 读取最小值
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadMin(Addr As Integer)
        ' The request reads 0x77 (119) registers starting at 0x0277, the register right after the
        ' ReadMAX block.
        Dim myDataSend As Byte() = New Byte(5) {}
        myDataSend(0) = Addr
        myDataSend(1) = &H3
        myDataSend(2) = &H2
        myDataSend(3) = &H77
        myDataSend(4) = 0
        myDataSend(5) = &H77
        Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
        Dim StrResult As String = ""
        StrResult = Right("0000" + Hex(crc), 4)
        Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
        Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
        ReDim Preserve myDataSend(7) '重新定义接收数据的长度
        myDataSend(6) = LResult
        myDataSend(7) = HResult
        Return myDataSend
    End Function
#End Region

#Region "报警(0x02EE)"
    ''' <summary>
    ''' 读取报警
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadWarn(Addr As Integer)
        ' The request reads 0x49 (73) registers starting at 0x02EE.
        Dim myDataSend As Byte() = New Byte(5) {}
        myDataSend(0) = Addr
        myDataSend(1) = &H3
        myDataSend(2) = &H2
        myDataSend(3) = &HEE
        myDataSend(4) = 0
        myDataSend(5) = &H49
        Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
        Dim StrResult As String = ""
        StrResult = Right("0000" + Hex(crc), 4)
        Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
        Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
        ReDim Preserve myDataSend(7) '重新定义接收数据的长度
        myDataSend(6) = LResult
        myDataSend(7) = HResult
        Return myDataSend
    End Function
#End Region

#Region "开关输出打开/关闭"
    ''' <summary>
    ''' 获取输出继电器开关状态
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="index">继电器编号</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadSwitch(Addr As Byte, index As Integer) As Byte()
        ' Addr is typed as Byte here, unlike in the other methods, so the caller must narrow it
        ' before the call. The request asks for 2 items starting at address 0.
        Dim myDataSend As Byte() = New Byte(5) {}
        myDataSend(0) = Addr
        ' The function code comes from the relay index, so index 0 sends code 1 and index 1 sends
        ' code 2. The index has to stay within 0–254, or the narrowing to Byte overflows.
        myDataSend(1) = index + 1
        myDataSend(2) = 0
        myDataSend(3) = 0
        myDataSend(4) = 0
        myDataSend(5) = &H2
        Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
        Dim StrResult As String = ""
        StrResult = Right("0000" + Hex(crc), 4)
        Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
        Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
        ReDim Preserve myDataSend(7) '重新定义接收数据的长度
        myDataSend(6) = LResult
        myDataSend(7) = HResult
        Return myDataSend
    End Function
    ''' <summary>
    ''' 设置输出继电器开关状态（开、 关）
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="index"></param>
    ''' <param name="IsOn">True：开   False：关</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetSwitchState(Addr As Integer, index As Integer, IsOn As Boolean) As Byte()
        ' This builds a function 0x05 frame. The coil address comes from index, and the value is
        ' either FF00 or 0000.
        Dim myDataSend As Byte() = New Byte(5) {}
        myDataSend(0) = Addr
        myDataSend(1) = &H5
        ' The index is split into a big-endian address: for example, 300 gives a high byte of 1
        ' and a low byte of 44. An index of 65536 or more makes the high byte overflow.
        myDataSend(2) = index \ 256
        myDataSend(3) = index Mod 256
        ' Only the high value byte changes, so the value is FF00 for on and 0000 for off. The low
        ' byte at index 5 is zero in both cases.
        If IsOn Then
            myDataSend(4) = &HFF
        Else
            myDataSend(4) = 0
        End If
        myDataSend(5) = 0
        Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
        Dim StrResult As String = ""
        StrResult = Right("0000" + Hex(crc), 4)
        Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
        Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
        ReDim Preserve myDataSend(7) '重新定义接收数据的长度
        myDataSend(6) = LResult
        myDataSend(7) = HResult
        Return myDataSend
    End Function

#End Region
#End Region

#Region "校表前数据设置"
    ''' <summary>
    ''' 获取继电器合闸量测电压电流
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadElec(Addr As Integer)
        ' The request reads 16 registers starting at 0x0020, which is the same block that SetElec
        ' writes.
        Dim myDataSend As Byte() = New Byte(5) {}
        myDataSend(0) = Addr
        myDataSend(1) = &H3
        myDataSend(2) = &H0
        myDataSend(3) = &H20
        myDataSend(4) = 0
        myDataSend(5) = &H10
        Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
        Dim StrResult As String = ""
        StrResult = Right("0000" + Hex(crc), 4)
        Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
        Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
        ReDim Preserve myDataSend(7) '重新定义接收数据的长度
        myDataSend(6) = LResult
        myDataSend(7) = HResult
        Return myDataSend
    End Function
    ''' <summary>
    ''' 获取开关量判断电压电流
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadKGLElec(Addr As Integer)
        ' The request reads 16 registers starting at 0x0050, which is the block that ClearKGElec
        ' zeroes.
        Dim myDataSend As Byte() = New Byte(5) {}
        myDataSend(0) = Addr
        myDataSend(1) = &H3
        myDataSend(2) = &H0
        myDataSend(3) = &H50
        myDataSend(4) = 0
        myDataSend(5) = &H10
        Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
        Dim StrResult As String = ""
        StrResult = Right("0000" + Hex(crc), 4)
        Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
        Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
        ReDim Preserve myDataSend(7) '重新定义接收数据的长度
        myDataSend(6) = LResult
        myDataSend(7) = HResult
        Return myDataSend
    End Function
    ''' <summary>
    ''' 获取校表参数
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadPara(Addr As Integer)
        ' The request reads 0x18 (24) registers starting at 0x0004, which covers 0x0004 through
        ' 0x001B. That range includes the SetPara block, the register cleared by ClearMaxOrMin,
        ' and the SetKGL block.
        Dim myDataSend As Byte() = New Byte(5) {}
        myDataSend(0) = Addr
        myDataSend(1) = &H3
        myDataSend(2) = &H0
        myDataSend(3) = &H4
        myDataSend(4) = 0
        myDataSend(5) = &H18
        Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
        Dim StrResult As String = ""
        StrResult = Right("0000" + Hex(crc), 4)
        Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
        Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
        ReDim Preserve myDataSend(7) '重新定义接收数据的长度
        myDataSend(6) = LResult
        myDataSend(7) = HResult
        Return myDataSend
    End Function
    ''' <summary>
    ''' 写校表参数
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetPara(Addr As Integer, Mv As ModuleValue)
        ' This builds a 0x10 write of 0x12 (18) registers starting at 0x0004. Byte 6 is the byte
        ' count 0x24, which equals 36 = 18 × 2, and the payload fills indexes 7 through 42.
        Dim myDataSend As Byte() = New Byte(42) {}
        myDataSend(0) = Addr
        myDataSend(1) = &H10
        myDataSend(2) = 0
        myDataSend(3) = &H4
        myDataSend(4) = 0
        myDataSend(5) = &H12
        myDataSend(6) = &H24
        myDataSend(7) = 0
        ' Each register is sent high byte first. For the small settings, the high byte is zero and
        ' only the low byte carries the value.
        myDataSend(8) = Mv.Addr
        myDataSend(9) = 0
        ' Both serial-rate settings are sent as their index plus 3, so index 0 goes out as 3 and
        ' index 2 as 5.
        myDataSend(10) = Mv.BtlIndex485 + 3
        myDataSend(11) = 0
        myDataSend(12) = Mv.BtlIndex232 + 3
        ' The two 16-bit fields are split big-endian with \ 256 and Mod 256. Each must fit in
        ' 0–65535, or the high byte overflows.
        myDataSend(13) = Mv.Ubb \ 256
        myDataSend(14) = Mv.Ubb Mod 256
        myDataSend(15) = Mv.Ibb \ 256
        myDataSend(16) = Mv.Ibb Mod 256
        Dim VLNStr As String = ""
        ' Index 0, 1 or 2 maps to the two-character pattern "00", "01" or "10". Any other index
        ' leaves the text empty, so after the prefix on the next step only "00" is passed on.
        If Mv.VLNindex = 0 Then
            VLNStr &= "00"
        End If
        If Mv.VLNindex = 1 Then
            VLNStr &= "01"
        End If
        If Mv.VLNindex = 2 Then
            VLNStr &= "10"
        End If
        VLNStr = "00" & VLNStr
        ' The four-character pattern goes through LocalData.BCDToHex, and its result is parsed as
        ' hex into the low byte of the register at indexes 17–18.
        VLNStr = LocalData.BCDToHex(VLNStr)
        myDataSend(17) = 0
        myDataSend(18) = CByte(Val("&H" & VLNStr & "&"))

        Dim FXStr As String = ""
        ' One character is written per phase, in the order C, B, A: "0" when the flag is True and
        ' "1" when it is False. For example, C True, B False and A True gives "010", which becomes
        ' "0010" after the leading "0" is added.
        If Mv.ICfx = True Then
            FXStr &= "0"
        Else
            FXStr &= "1"
        End If
        If Mv.IBfx = True Then
            FXStr &= "0"
        Else
            FXStr &= "1"
        End If
        If Mv.IAfx = True Then
            FXStr &= "0"
        Else
            FXStr &= "1"
        End If
        FXStr = "0" & FXStr
        FXStr = LocalData.BCDToHex(FXStr)
        ' This byte is the high half of a register whose low half, at index 20, carries the CT
        ' selection. The two settings therefore share one register.
        myDataSend(19) = CByte(Val("&H" & FXStr & "&"))


        Dim ICTStr As String = ""
        ' The CT selection is encoded the same way as the VLN selection: indexes 0–2 map to "00",
        ' "01" and "10", with a "00" prefix, before LocalData.BCDToHex converts it.
        If Mv.ICTindex = 0 Then
            ICTStr &= "00"
        End If
        If Mv.ICTindex = 1 Then
            ICTStr &= "01"
        End If
        If Mv.ICTindex = 2 Then
            ICTStr &= "10"
        End If
        ICTStr = "00" & ICTStr
        ICTStr = LocalData.BCDToHex(ICTStr)
        myDataSend(20) = CByte(Val("&H" & ICTStr & "&"))
        ' The update time text is scaled by 10 before it is split. For example, "30" gives 300,
        ' which is sent as bytes 1 and 44, and "1.5" gives 15, sent as 0 and 15.
        myDataSend(21) = Val(Mv.UpdateTime) * 10 \ 256
        myDataSend(22) = Val(Mv.UpdateTime) * 10 Mod 256

        Dim ElecMC1Str As String = ""
        ' Index 0–8 maps to the four-bit binary text "0000" through "1000". Any other index leaves
        ' the text empty before the LocalData.BCDToHex call.
        If Mv.ElecMC1index = 0 Then
            ElecMC1Str &= "0000"
        End If
        If Mv.ElecMC1index = 1 Then
            ElecMC1Str &= "0001"
        End If
        If Mv.ElecMC1index = 2 Then
            ElecMC1Str &= "0010"
        End If
        If Mv.ElecMC1index = 3 Then
            ElecMC1Str &= "0011"
        End If
        If Mv.ElecMC1index = 4 Then
            ElecMC1Str &= "0100"
        End If
        If Mv.ElecMC1index = 5 Then
            ElecMC1Str &= "0101"
        End If
        If Mv.ElecMC1index = 6 Then
            ElecMC1Str &= "0110"
        End If
        If Mv.ElecMC1index = 7 Then
            ElecMC1Str &= "0111"
        End If
        If Mv.ElecMC1index = 8 Then
            ElecMC1Str &= "1000"
        End If
        ElecMC1Str = LocalData.BCDToHex(ElecMC1Str)
        myDataSend(23) = 0
        myDataSend(24) = CByte(Val("&H" & ElecMC1Str & "&"))


        ' The second channel uses the same 0–8 to four-bit mapping as the first. Its result goes
        ' to the low byte of the register at indexes 25–26.
        Dim ElecMC2Str As String = ""
        If Mv.ElecMC2index = 0 Then
            ElecMC2Str &= "0000"
        End If
        If Mv.ElecMC2index = 1 Then
            ElecMC2Str &= "0001"
        End If
        If Mv.ElecMC2index = 2 Then
            ElecMC2Str &= "0010"
        End If
        If Mv.ElecMC2index = 3 Then
            ElecMC2Str &= "0011"
        End If
        If Mv.ElecMC2index = 4 Then
            ElecMC2Str &= "0100"
        End If
        If Mv.ElecMC2index = 5 Then
            ElecMC2Str &= "0101"
        End If
        If Mv.ElecMC2index = 6 Then
            ElecMC2Str &= "0110"
        End If
        If Mv.ElecMC2index = 7 Then
            ElecMC2Str &= "0111"
        End If
        If Mv.ElecMC2index = 8 Then
            ElecMC2Str &= "1000"
        End If
        ElecMC2Str = LocalData.BCDToHex(ElecMC2Str)
        myDataSend(25) = 0
        myDataSend(26) = CByte(Val("&H" & ElecMC2Str & "&"))
        myDataSend(27) = 0
        ' Relay 0 takes two registers: a flag register that is 0 or 1 at indexes 27–28, then its
        ' 16-bit threshold at indexes 29–30. Relay 1 repeats this layout at indexes 31–34.
        If Mv.JDQMC(0) = False Then
            myDataSend(28) = 0
        End If
        If Mv.JDQMC(0) = True Then
            myDataSend(28) = 1
        End If
        myDataSend(29) = Mv.JDQMCData(0) \ 256
        myDataSend(30) = Mv.JDQMCData(0) Mod 256
        myDataSend(31) = 0
        If Mv.JDQMC(1) = False Then
            myDataSend(32) = 0
        End If
        If Mv.JDQMC(1) = True Then
            myDataSend(32) = 1
        End If
        myDataSend(33) = Mv.JDQMCData(1) \ 256
        myDataSend(34) = Mv.JDQMCData(1) Mod 256
        ' The last four registers (CrcTime, BgLightTime, ProtectPWD and TestTime) are each split
        ' big-endian. Each must stay within 0–65535.
        myDataSend(35) = Mv.CrcTime \ 256
        myDataSend(36) = Mv.CrcTime Mod 256
        myDataSend(37) = Mv.BgLightTime \ 256
        myDataSend(38) = Mv.BgLightTime Mod 256
        myDataSend(39) = Mv.ProtectPWD \ 256
        myDataSend(40) = Mv.ProtectPWD Mod 256
        myDataSend(41) = Mv.TestTime \ 256
        myDataSend(42) = Mv.TestTime Mod 256
        Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
        Dim StrResult As String = ""
        StrResult = Right("0000" + Hex(crc), 4)
        Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
        Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
        ' The array grows to 45 bytes, so the check bytes sit at indexes 43 and 44, right after
        ' the last data register.
        ReDim Preserve myDataSend(44) '重新定义接收数据的长度
        myDataSend(43) = LResult
        myDataSend(44) = HResult
        Return myDataSend
    End Function
    ''' <summary>
    ''' 设置开关量判断
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetKGL(Addr As Integer, Mv As ModuleValue)
        ' This builds a 0x10 write of 4 registers starting at 0x0018, with a byte count of 8.
        ' Relays 2 and 3 each get a 0/1 flag register followed by a 16-bit threshold, in the same
        ' layout SetPara uses for relays 0 and 1.
        Dim myDataSend As Byte() = New Byte(14) {}
        myDataSend(0) = Addr
        myDataSend(1) = &H10
        myDataSend(2) = 0
        myDataSend(3) = &H18
        myDataSend(4) = 0
        myDataSend(5) = &H4
        myDataSend(6) = &H8
        myDataSend(7) = 0
        If Mv.JDQMC(2) = False Then
            myDataSend(8) = 0
        End If
        If Mv.JDQMC(2) = True Then
            myDataSend(8) = 1
        End If
        myDataSend(9) = Mv.JDQMCData(2) \ 256
        myDataSend(10) = Mv.JDQMCData(2) Mod 256
        myDataSend(11) = 0
        If Mv.JDQMC(3) = False Then
            myDataSend(12) = 0
        End If
        If Mv.JDQMC(3) = True Then
            myDataSend(12) = 1
        End If
        myDataSend(13) = Mv.JDQMCData(3) \ 256
        myDataSend(14) = Mv.JDQMCData(3) Mod 256
        Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
        Dim StrResult As String = ""
        StrResult = Right("0000" + Hex(crc), 4)
        Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
        Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
        ReDim Preserve myDataSend(16) '重新定义接收数据的长度
        myDataSend(15) = LResult
        myDataSend(16) = HResult
        Return myDataSend
    End Function
    ''' <summary>
    ''' 设置继电器闭合判断电压电流
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetElec(Addr As Integer, Mv As ModuleValue, Index As Integer)
        ' Index 8 writes the whole 16-register block starting at 0x0020 from Mv.SetElecStr. Any
        ' other index writes a single two-register slot instead.
        If Index = 8 Then
            Dim myDataSend As Byte() = New Byte(38) {}
            myDataSend(0) = Addr
            myDataSend(1) = &H10
            myDataSend(2) = 0
            myDataSend(3) = &H20
            myDataSend(4) = 0
            myDataSend(5) = &H10
            myDataSend(6) = &H20
            For i As Integer = 0 To 31
                ' Each payload byte comes from two consecutive hex digits of the string: byte 7
                ' from characters 1–2, byte 8 from characters 3–4, and so on. The string therefore
                ' needs at least 64 hex digits to fill the 32 bytes.
                myDataSend(i + 7) = CByte("&H" + Mid(Mv.SetElecStr, 2 * i + 1, 2))
            Next
            Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
            Dim StrResult As String = ""
            StrResult = Right("0000" + Hex(crc), 4)
            Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
            Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
            ReDim Preserve myDataSend(40) '重新定义接收数据的长度
            myDataSend(39) = LResult
            myDataSend(40) = HResult
            Return myDataSend
        Else
            Dim myDataSend As Byte() = New Byte(10) {}
            myDataSend(0) = Addr
            myDataSend(1) = &H10
            myDataSend(2) = 0
            ' Each slot spans two registers, so Index 3 gives 0x20 + 6 = 0x26. Indexes 0 to 7 fall
            ' within 0x0020 through 0x002E, which lies inside the block that Index 8 writes.
            myDataSend(3) = &H20 + Index * 2
            myDataSend(4) = 0
            myDataSend(5) = 2
            ' The byte count is 4, for two registers. In this branch all four data bytes are zero,
            ' so Mv is not used.
            myDataSend(6) = 4
            myDataSend(7) = 0
            myDataSend(8) = 0
            myDataSend(9) = 0
            myDataSend(10) = 0

            Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
            Dim StrResult As String = ""
            StrResult = Right("0000" + Hex(crc), 4)
            Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
            Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
            ReDim Preserve myDataSend(12) '重新定义接收数据的长度
            myDataSend(11) = LResult
            myDataSend(12) = HResult
            Return myDataSend
        End If
    End Function

    ''' <summary>
    ''' 清除开关量判断电压电流
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ClearKGElec(Addr As Integer)
        ' This writes 16 zero registers starting at 0x0050, the block that ReadKGLElec reads. The
        ' byte count 0x20 is 16 × 2, and the loop fills indexes 7 through 38.
        Dim myDataSend As Byte() = New Byte(38) {}
        myDataSend(0) = Addr
        myDataSend(1) = &H10
        myDataSend(2) = 0
        myDataSend(3) = &H50
        myDataSend(4) = 0
        myDataSend(5) = &H10
        myDataSend(6) = &H20
        For i As Integer = 0 To 31
            myDataSend(i + 7) = 0
        Next
        Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
        Dim StrResult As String = ""
        StrResult = Right("0000" + Hex(crc), 4)
        Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
        Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
        ReDim Preserve myDataSend(40) '重新定义接收数据的长度
        myDataSend(39) = LResult
        myDataSend(40) = HResult
        Return myDataSend
    End Function
    ''' <summary>
    ''' 清除测量最大最小值
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ClearMaxOrMin(Addr As Integer)
        ' This writes a single register at 0x0016, with a byte count of 2. That register lies
        ' inside the range ReadPara reads, between the SetPara and SetKGL blocks.
        Dim myDataSend As Byte() = New Byte(8) {}
        myDataSend(0) = Addr
        myDataSend(1) = &H10
        myDataSend(2) = 0
        myDataSend(3) = &H16
        myDataSend(4) = 0
        myDataSend(5) = 1
        myDataSend(6) = 2
        myDataSend(7) = 0
        ' The register value sent is 0x000A: a high byte of 0 and a low byte of 10.
        myDataSend(8) = &HA
        Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
        Dim StrResult As String = ""
        StrResult = Right("0000" + Hex(crc), 4)
        Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
        Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
        ReDim Preserve myDataSend(10) '重新定义接收数据的长度
        myDataSend(9) = LResult
        myDataSend(10) = HResult
        Return myDataSend
    End Function

#Region "参数设置（0x0030)"
    ''' <summary>
    ''' 读取报警设置参数
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadWarnSet(Addr As Integer)
        ' The request reads 0x1F (31) registers starting at 0x0030, so it covers 0x0030 through
        ' 0x004E. That ends just before the 0x0050 block used by ReadKGLElec and ClearKGElec.
        Dim myDataSend As Byte() = New Byte(5) {}
        myDataSend(0) = Addr
        myDataSend(1) = &H3
        myDataSend(2) = &H0
        myDataSend(3) = &H30
        myDataSend(4) = 0
        myDataSend(5) = &H1F
        Dim crc As Long = LocalData.CRC(myDataSend) '计算crc
        Dim StrResult As String = ""
        StrResult = Right("0000" + Hex(crc), 4)
        Dim HResult As Byte = CByte(Val("&H" & StrResult.Substring(0, 2)))
        Dim LResult As Byte = CByte(Val("&H" & StrResult.Substring(2, 2)))
        ReDim Preserve myDataSend(7) '重新定义接收数据的长度
        myDataSend(6) = LResult
        myDataSend(7) = HResult
        Return myDataSend
    End Function
#End Region
#End Region
End Class
