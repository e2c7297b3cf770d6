''' <summary>
''' Builds request frames for a serial device and decodes its replies into ModuleValue objects. Each
''' builder fills a byte array in the Modbus RTU request layout: device address, function code (3 to
''' read registers, &amp;H10 to write registers, 5 to write a single coil), big-endian register and
''' count fields, and then the value returned by CRC, low byte first. DealData first passes a reply
''' to JudgeCheck, then picks the reply kind from the function code and, for reads, from the frame
''' length. A caller pairs each builder with the DealData branch that matches its register count.
''' SetAddr and SetPara take the address, baud and parity fields from a ModuleValue, and DealData
''' fills those same fields when it reads a ReadPara reply.
''' </summary>
Public Class LCPU48
    ''' <summary>
    ''' Members start at 1, so a ModuleValue whose DataType is still 0 was not matched by any reply
    ''' branch in DealData.
    ''' </summary>
    Enum CommandType
        SearchData = 1  '查找设备
        SetAddr = 2     '设置地址
        ReadPara = 3    '读取采样设置
        SetPara = 4     '设置采样设置
        ReadKGL = 5     '读取开关量
        SetSwitchStateOut = 6 '设置开关量输出状态返回数据
        ReadSwitchStateOUT = 7 '读取开关量输出状态返回数据
    End Enum
    '查找地址
    Public Function SearchSingleCmd(ByVal Addr As Integer) As Byte()
        ' Reads 6 registers starting at register 0. The 17-byte reply is decoded by the "Case 10"
        ' branch of DealData.
        Dim Cmd() As Byte
        ' ReDim Preserve on an array that was never allocated just creates it, here with six
        ' zeroed bytes at indices 0 to 5.
        ReDim Preserve Cmd(6 - 1)
        ' Addr is an Integer stored into a Byte, so any value outside 0 to 255 raises an
        ' OverflowException.
        Cmd(0) = Addr
        Cmd(1) = &H3
        Cmd(2) = &H0
        Cmd(3) = &H0
        Cmd(4) = &H0
        Cmd(5) = &H6
        Dim crcVal As Long
        ' The checksum is taken over the six payload bytes before the array is grown. Growing
        ' first would add two zero bytes to the checksummed data.
        crcVal = CRC(Cmd)
        '将crc反过来
        Dim str As String
        ' Pads the hex form of the checksum and keeps its last four digits. For example, &H1A2B
        ' gives "1A2B", so crcH = &H1A and crcL = &H2B, and &H5 gives "0005", so crcH = 0 and crcL
        ' = 5.
        str = Right("0000" & Hex(crcVal), 4)
        Dim crcH As Byte = Val("&H" & str.Substring(0, 2))
        Dim crcL As Byte = Val("&H" & str.Substring(2, 2))
        ' Grows the array to 8 bytes and keeps indices 0 to 5 intact.
        ReDim Preserve Cmd(7)
        ' The low byte goes first, which is the order in which RTU frames carry the checksum.
        Cmd(6) = crcL
        Cmd(7) = crcH
        Return Cmd
    End Function


    '读取开关量状态
    Public Function ReadSwitchState(ByVal Addr As Integer) As Byte()
        ' Reads one register at address 9. The reply has 7 bytes (Length - 7 = 0) and is decoded
        ' by DealReadSwitch.
        Dim Cmd() As Byte
        ReDim Preserve Cmd(6 - 1)
        Cmd(0) = Addr
        Cmd(1) = &H3
        Cmd(2) = &H0
        Cmd(3) = &H9
        Cmd(4) = &H0
        Cmd(5) = &H1
        Dim crcVal As Long
        crcVal = CRC(Cmd)
        '将crc反过来
        Dim str As String
        str = Right("0000" & Hex(crcVal), 4)
        Dim crcH As Byte = Val("&H" & str.Substring(0, 2))
        Dim crcL As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve Cmd(7)
        Cmd(6) = crcL
        Cmd(7) = crcH
        Return Cmd
    End Function
    '设置地址

    Public Function SetAddr(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim Cmd() As Byte
        ' Builds a write-multiple-registers frame: register 0, count 1, byte count 2, then the two
        ' data bytes. That is 9 bytes before the checksum.
        ReDim Preserve Cmd(9 - 1)

        ' Addr is the address the device answers to now. Mv.Addr below is the value written into
        ' its register 0.
        Cmd(0) = Addr
        Cmd(1) = &H10
        Cmd(2) = &H0
        Cmd(3) = &H0
        Cmd(4) = &H0
        Cmd(5) = &H1
        Cmd(6) = &H2
        Cmd(7) = &H0
        ' Only the low byte carries the new address. Cmd(7) is the high byte and is always 0, so
        ' addresses above 255 overflow here.
        Cmd(8) = Mv.Addr

        Dim crcVal As Long
        crcVal = CRC(Cmd)
        '将crc反过来
        Dim str As String
        str = Right("0000" & Hex(crcVal), 4)
        Dim crcH As Byte = Val("&H" & str.Substring(0, 2))
        Dim crcL As Byte = Val("&H" & str.Substring(2, 2))
        ' Grows the frame to 11 bytes so that indices 9 and 10 can hold the checksum.
        ReDim Preserve Cmd(9 + 2 - 1)
        Cmd(9) = crcL
        Cmd(10) = crcH
        Return Cmd
    End Function
    '设置开关量状态
    Public Function SetSwitchState(ByVal Addr As Integer, ByVal Index As Integer, ByVal IsOn As Boolean) As Byte()
        ' Builds a write-single-coil frame: address, function 5, coil number as two bytes, then a
        ' two-byte on/off value.
        Dim Cmd(5) As Byte
        Cmd(0) = Addr
        Cmd(1) = 5
        ' The coil number is split big-endian. For example, Index = 300 gives 1 and 44. An Index
        ' of 65536 or more overflows the high byte.
        Cmd(2) = Index \ 256
        Cmd(3) = Index Mod 256
        If IsOn = True Then
            ' Uses &HFF &H00 for on and &H00 &H00 for off, which are the two values a single-coil
            ' write accepts.
            Cmd(4) = &HFF
        Else
            Cmd(4) = 0
        End If
        Cmd(5) = &H0

        ' Unlike the other builders, this one hands the 6-byte frame to AddCrc and returns that
        ' method's result.
        Return AddCrc(Cmd)
    End Function
    '读取采样设置
    Public Function ReadPara(ByVal Addr As Integer) As Byte()
        ' Reads 5 registers starting at register 0. The 15-byte reply is decoded by the "Case 8"
        ' branch of DealData.
        Dim Cmd() As Byte
        ReDim Preserve Cmd(6 - 1)
        Cmd(0) = Addr
        Cmd(1) = &H3
        Cmd(2) = &H0
        Cmd(3) = &H0
        Cmd(4) = &H0
        Cmd(5) = &H5
        Dim crcVal As Long
        crcVal = CRC(Cmd)
        '将crc反过来
        Dim str As String
        str = Right("0000" & Hex(crcVal), 4)
        Dim crcH As Byte = Val("&H" & str.Substring(0, 2))
        Dim crcL As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve Cmd(7)
        Cmd(6) = crcL
        Cmd(7) = crcH
        Return Cmd
    End Function
    '设置采样设置
    Public Function SetPara(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim Cmd() As Byte

        ' Creates 17 bytes: 7 header bytes followed by 10 data bytes for registers 0 to 4, two
        ' bytes each, high byte first.
        ReDim Preserve Cmd(17 - 1)

        Dim tmp As String = ""

        Cmd(0) = Addr
        Cmd(1) = &H10
        Cmd(2) = 0
        Cmd(3) = 0
        Cmd(4) = 0
        ' Count 5 and byte count &HA agree: 5 registers times 2 bytes is 10 bytes.
        Cmd(5) = &H5
        Cmd(6) = &HA
        Cmd(7) = 0

        ' Register 0 gets the address, with Cmd(7) as its high byte set to 0.
        Cmd(8) = (Mv.Addr)
        '判断回路1的电压报警值
        Cmd(9) = 0
        ' Register 1 gets the stored index plus 2. For example, BtlIndex(0) = 1 sends 3, and
        ' DealData subtracts 2 again when it reads the value back.
        Cmd(10) = (Mv.BtlIndex(0) + 2)
        ' Maps index 0, 1 and 2 to the hex codes 10, 20 and 40. DealData uses the same table in
        ' reverse.
        Select Case Mv.VerfyIndex(0)
            Case 0
                tmp = "10"
            Case 1
                tmp = "20"
            Case 2
                tmp = "40"
        End Select
        ' The string "&H20" converts to the byte 32. Cmd(11), the high byte of register 2, is
        ' never assigned and stays 0.
        Cmd(12) = "&H" & tmp
        '判断回路2的电压报警值
        Cmd(13) = 0
        Cmd(14) = (Mv.BtlIndex(1) + 2)
        ' If VerfyIndex(1) is outside 0 to 2, no case matches and tmp keeps the code chosen for
        ' circuit 1.
        Select Case Mv.VerfyIndex(1)
            Case 0
                tmp = "10"
            Case 1
                tmp = "20"
            Case 2
                tmp = "40"
        End Select
        Cmd(16) = "&H" & tmp

        Dim crcVal As Long
        ' The checksum covers all 17 bytes before the frame grows.
        crcVal = CRC(Cmd)
        '将crc反过来
        Dim str As String
        str = Right("0000" & Hex(crcVal), 4)
        Dim crcH As Byte = Val("&H" & str.Substring(0, 2))
        Dim crcL As Byte = Val("&H" & str.Substring(2, 2))
        ' Grows the frame to 19 bytes so that indices 17 and 18 can hold the checksum.
        ReDim Preserve Cmd(17 + 2 - 1)
        Cmd(17) = crcL
        Cmd(18) = crcH
        Return Cmd
    End Function
    '读取数据
    Public Function ReadData(ByVal Addr As Integer) As Byte()
        ' Reads 3 registers starting at register 6. The 11-byte reply (Length - 7 = 4) is decoded
        ' as 48 switch inputs by DealData.
        Dim Cmd() As Byte
        ReDim Preserve Cmd(6 - 1)
        Cmd(0) = Addr
        Cmd(1) = &H3
        Cmd(2) = &H0
        Cmd(3) = &H6
        Cmd(4) = &H0
        Cmd(5) = &H3
        Dim crcVal As Long
        crcVal = CRC(Cmd)
        '将crc反过来
        Dim str As String
        str = Right("0000" & Hex(crcVal), 4)
        Dim crcH As Byte = Val("&H" & str.Substring(0, 2))
        Dim crcL As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve Cmd(7)
        Cmd(6) = crcL
        Cmd(7) = crcH
        Return Cmd
    End Function
    '处理数据
    Public Function DealData(ByVal Data() As Byte, ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        ' Fills a fresh ModuleValue for each call. Only the fields that belong to the detected
        ' reply kind are set; the others keep their defaults.
        Dim mv As New ModuleValue

        Dim ValueHsh As New Dictionary(Of String, String)
        Dim ValueHsh1 As New Dictionary(Of String, String)

        Dim rat As Double
        rat = 1

        Dim vol As Double = 0
        Dim cur As Double = 0
        Dim pow As Double = 0
        Dim str As String = ""
        Dim water As String = ""
        Dim btl_str As String
        Dim tmp_arr As New ArrayList
        Dim hz_str As String = ""
        Dim year_str As String = ""
        rat = 1
        ' Frames rejected by JudgeCheck return Nothing, so callers must test the result before
        ' they read DataType.
        If JudgeCheck(Data) = True Then
            ' A function 5 reply echoes the single-coil write. No fields beyond DataType are
            ' decoded.
            If Data(1) = &H5 Then
                mv.DataType = CommandType.SetSwitchStateOut
                Return mv
            ElseIf Data(1) = &H3 Then
                ' A register-read reply is address, function, byte count, 2N data bytes and 2
                ' checksum bytes, so Length - 7 = 2N - 2. N = 1, 6, 5 and 3 give the cases 0, 10,
                ' 8 and 4.
                Select Case Data.Length - 7
                    Case 0
                        ' With N = 1, the single register is in Data(3..4). DealReadSwitch is
                        ' called with 1 and reads only Data(4).
                        mv.DataType = CommandType.ReadSwitchStateOUT
                        mv.ArrSwitchState = DealReadSwitch(Data, 1)
                        Return mv
                    Case 10 '搜索状态
                        mv.DataType = CommandType.SearchData
                        mv.ModType = "精密配电-开关量检测模块"
                        ' Register 0 is in Data(3..4). Only its low byte is taken as the address
                        ' here.
                        mv.Addr = Data(4)
                        ' Register 5 is in Data(13..14) and is shown in decimal. For example, 0
                        ' and 102 give "102", which pads to "0102" and becomes "V01.02". Values
                        ' above 9999 keep only their last four digits.
                        str = Right("0000" & CStr(rat * Data(13) * 256 + Data(14)), 4)
                        mv.Version = "V" & Left(str, 2) & "." & Right(str, 2)

                    Case 8 '判断是读取采样设置
                        mv.DataType = CommandType.ReadPara
                        ' rat is 1, so this is simply register 0 read as high byte times 256 plus
                        ' low byte.
                        mv.Addr = rat * Data(3) * 256 + Data(4)
                        ' Data(6) is the low byte of register 1. Subtracting 2 reverses the +2
                        ' that SetPara adds.
                        mv.BtlIndex(0) = Data(6) - 2
                        str = Right("00" & Hex(Data(8)), 2)
                        ' The string is compared with numeric cases, so "20" matches Case 20. This
                        ' works because SetPara's codes &H10, &H20 and &H40 print as
                        ' decimal-looking hex.
                        Select Case str
                            Case 10
                                btl_str = "n"
                                mv.VerfyIndex(0) = 0
                            Case 20
                                btl_str = "o"
                                mv.VerfyIndex(0) = 1
                            Case 40
                                btl_str = "e"
                                mv.VerfyIndex(0) = 2
                        End Select
                        ' Data(10) and Data(12) are the low bytes of registers 3 and 4, decoded
                        ' for circuit 2 in the same way as circuit 1.
                        mv.BtlIndex(1) = Data(10) - 2
                        str = Right("00" & Hex(Data(12)), 2)
                        Select Case str
                            Case 10
                                btl_str = "n"
                                mv.VerfyIndex(1) = 0
                            Case 20
                                btl_str = "o"
                                mv.VerfyIndex(1) = 1
                            Case 40
                                btl_str = "e"
                                mv.VerfyIndex(1) = 2
                        End Select
                    Case 4
                        mv.DataType = CommandType.ReadKGL
                        ' One timestamp is taken per reply and appended to all 48 entries.
                        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' Data(3) to Data(8) hold the six data bytes, and each byte feeds 8
                        ' channels. Data(3) gives channels 1 to 8, and each later byte gives the
                        ' next 8.
                        str = Right("00" & Hex(Data(3)), 2)
                        year_str = ""
                        ' The loop runs for j = 0 and 1 and converts the byte's two hex digits one
                        ' at a time. The results are joined into year_str.
                        For j = 0 To 0 + 1 Step 1
                            year_str = year_str & ZHuanHuan(Mid(str, j + 1, 1))
                        Next
                        ' Positions are read from 8 down to 1, so the last character of year_str
                        ' becomes channel 1 and the first becomes channel 8.
                        str = Mid(year_str, 8, 1)
                        ' Only the character "1" means input present. Any other character gives
                        ' "无输入", and so does a position past the end of year_str, because Mid then
                        ' returns "".
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        ' Each dictionary value has the form "<state>,,<time>", with an empty
                        ' field between the two commas.
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第1路开关量", str)
                        str = Mid(year_str, 7, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第2路开关量", str)
                        str = Mid(year_str, 6, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第3路开关量", str)
                        str = Mid(year_str, 5, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第4路开关量", str)
                        str = Mid(year_str, 4, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第5路开关量", str)
                        str = Mid(year_str, 3, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第6路开关量", str)
                        str = Mid(year_str, 2, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第7路开关量", str)
                        str = Mid(year_str, 1, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第8路开关量", str)

                        ' Data(4) feeds channels 9 to 16, using the same position order as the
                        ' first byte.
                        str = Right("00" & Hex(Data(4)), 2)
                        year_str = ""
                        For j = 0 To 0 + 1 Step 1
                            year_str = year_str & ZHuanHuan(Mid(str, j + 1, 1))
                        Next
                        str = Mid(year_str, 8, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第9路开关量", str)
                        str = Mid(year_str, 7, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第10路开关量", str)
                        str = Mid(year_str, 6, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第11路开关量", str)
                        str = Mid(year_str, 5, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第12路开关量", str)
                        str = Mid(year_str, 4, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第13路开关量", str)
                        str = Mid(year_str, 3, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第14路开关量", str)
                        str = Mid(year_str, 2, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第15路开关量", str)
                        str = Mid(year_str, 1, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第16路开关量", str)

                        str = Right("00" & Hex(Data(5)), 2)
                        year_str = ""
                        For j = 0 To 0 + 1 Step 1
                            year_str = year_str & ZHuanHuan(Mid(str, j + 1, 1))
                        Next
                        str = Mid(year_str, 8, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第17路开关量", str)
                        str = Mid(year_str, 7, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第18路开关量", str)
                        str = Mid(year_str, 6, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第19路开关量", str)
                        str = Mid(year_str, 5, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第20路开关量", str)
                        str = Mid(year_str, 4, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第21路开关量", str)
                        str = Mid(year_str, 3, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第22路开关量", str)
                        str = Mid(year_str, 2, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第23路开关量", str)
                        str = Mid(year_str, 1, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第24路开关量", str)

                        str = Right("00" & Hex(Data(6)), 2)
                        year_str = ""
                        For j = 0 To 0 + 1 Step 1
                            year_str = year_str & ZHuanHuan(Mid(str, j + 1, 1))
                        Next
                        str = Mid(year_str, 8, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第25路开关量", str)
                        str = Mid(year_str, 7, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第26路开关量", str)
                        str = Mid(year_str, 6, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第27路开关量", str)
                        str = Mid(year_str, 5, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第28路开关量", str)
                        str = Mid(year_str, 4, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第29路开关量", str)
                        str = Mid(year_str, 3, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第30路开关量", str)
                        str = Mid(year_str, 2, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第31路开关量", str)
                        str = Mid(year_str, 1, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第32路开关量", str)

                        str = Right("00" & Hex(Data(7)), 2)
                        year_str = ""
                        For j = 0 To 0 + 1 Step 1
                            year_str = year_str & ZHuanHuan(Mid(str, j + 1, 1))
                        Next
                        str = Mid(year_str, 8, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第33路开关量", str)
                        str = Mid(year_str, 7, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第34路开关量", str)
                        str = Mid(year_str, 6, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第35路开关量", str)
                        str = Mid(year_str, 5, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第36路开关量", str)
                        str = Mid(year_str, 4, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第37路开关量", str)
                        str = Mid(year_str, 3, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第38路开关量", str)
                        str = Mid(year_str, 2, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第39路开关量", str)
                        str = Mid(year_str, 1, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第40路开关量", str)

                        ' Data(8), the last data byte, feeds channels 41 to 48.
                        str = Right("00" & Hex(Data(8)), 2)
                        year_str = ""
                        For j = 0 To 0 + 1 Step 1
                            year_str = year_str & ZHuanHuan(Mid(str, j + 1, 1))
                        Next
                        str = Mid(year_str, 8, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第41路开关量", str)
                        str = Mid(year_str, 7, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第42路开关量", str)
                        str = Mid(year_str, 6, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第43路开关量", str)
                        str = Mid(year_str, 5, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第44路开关量", str)
                        str = Mid(year_str, 4, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第45路开关量", str)
                        str = Mid(year_str, 3, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第46路开关量", str)
                        str = Mid(year_str, 2, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第47路开关量", str)
                        str = Mid(year_str, 1, 1)
                        If str = "1" Then
                            str = "有输入"
                        Else
                            str = "无输入"
                        End If
                        str = str & ",," & mv.GatherTime
                        ValueHsh.Add("第48路开关量", str)
                        ' ValueHsh is replaced only in this branch. Other reply kinds keep the
                        ' empty dictionary that ModuleValue creates.
                        mv.ValueHsh = ValueHsh
                End Select
                ' Any read length other than 0, 4, 8 or 10 returns mv with DataType still 0.
                Return mv

            ElseIf Data(1) = &H10 Then
                Dim ll As String
                ' Write replies are told apart only by the echoed start register in Data(2..3).
                ' Any other value returns mv with DataType 0. SetAddr and SetPara both write from
                ' register 0; the echoed count (1 or 5) tells them apart.
                ll = Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
                Select Case ll
                    Case "0000"
                        If Data(5) = 5 Then
                            mv.DataType = CommandType.SetPara
                        Else
                            mv.DataType = CommandType.SetAddr
                        End If
                    Case "0001"
                        mv.DataType = CommandType.SetPara
                End Select
                Return mv
            End If
            ' A valid frame whose function code is not 3, 5 or &H10 also gives Nothing.
            Return Nothing
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns one byte per channel, each holding the numeric value of one character of the
    ''' converted status byte.
    ''' </summary>
    Public Function DealReadSwitch(ByVal Data() As Byte, ByVal gnm As Integer) As Byte()
        Dim NumState As Integer

        ' gnm = 1 gives 2 channels and gnm = 2 gives 4. Any other value leaves NumState at 0, so
        ' arr_sum has no elements and an empty array is returned.
        If gnm = 1 Then
            NumState = 2
        ElseIf gnm = 2 Then
            NumState = 4
        End If

        Dim Lngth As Integer = 6
        Dim cur As String = ""
        Dim str As String = ""

        Dim arr_sum(NumState - 1) As Byte

        Dim Lng As Long = UBound(Data) + 1
        If Lng < Lngth Then
        End If


        ' Takes the low byte of the first register in a read reply, formatted as two hex digits.
        cur = Right("0" & Hex(Data(4)), 2)

        str = ZHuanHuan(Left(cur, 1)) & ZHuanHuan(Right(cur, 1))
        Lng = Len(str)

        Dim count As Integer = 0

        Do While count <= NumState - 1
            ' Lng - count walks str backwards, so arr_sum(0) holds the last character, arr_sum(1)
            ' the one before it, and so on. Val turns a "1" into 1 and a "0" into 0.
            arr_sum(count) = Val(Mid(str, Lng - count, 1))
            count = count + 1
        Loop

        Return arr_sum

    End Function


    ''' <summary>
    ''' Carries the result of a decoded reply and also the settings that SetAddr and SetPara write.
    ''' Which fields are meaningful depends on DataType.
    ''' </summary>
    Class ModuleValue
        Public Length As Long
        Public ModBtl As String
        Public ModSetting As String
        Public Addr As Integer
        Public U0 As Integer = 250
        Public I0 As Integer = 5
        Public Ubb As Integer = 1
        Public Ibb As Integer = 1
        Public Btl As String
        Public Verfy As String

        Public ModType As String = ""
        ''' <summary>
        ''' Stays 0, which is outside CommandType's members, until DealData recognises the reply.
        ''' </summary>
        Public DataType As CommandType

        ''' <summary>
        ''' Created empty for every instance. Only a ReadKGL reply fills it, with keys for channels
        ''' 1 to 48.
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String)
        Public GatherTime As String
        ''' <summary>
        ''' Each array has two elements, index 0 for circuit 1 and index 1 for circuit 2, as used by
        ''' SetPara and DealData.
        ''' </summary>
        Public BtlIndex(1) As Integer
        Public VerfyIndex(1) As Integer
        Public Version As String

        ''' <summary>
        ''' Nothing unless DealData decoded a ReadSwitchStateOUT reply. In that case it holds the
        ''' two values from DealReadSwitch.
        ''' </summary>
        Public ArrSwitchState() As Byte '开关量状态
        Public SwitchState As Integer

    End Class
End Class
