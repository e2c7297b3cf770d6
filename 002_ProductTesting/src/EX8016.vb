''' <summary>
''' Builds request frames for the meter and turns its replies into ModuleValue objects. Each builder
''' fills a byte array with the device address, a function byte, a start register and a count or
''' payload. It then appends the value returned by CRC for those bytes, low byte first. DealData
''' checks a reply with JudgeCheck and picks the reply type from the function byte and the total
''' length: 23, 47 or 97 bytes for the three read requests. It then unpacks the high-byte-first
''' registers into fields and string dictionaries. A 23-byte reply is labeled ReadPara only when
''' CommandName holds "读配置参数" before DealData runs; otherwise it counts as a search reply.
''' </summary>
Public Class EX8016
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Holds one parsed reply or the values to write. SetPara reads Addr, ParityIndex, BtlIndex,
    ''' Ubb, Ibb, UpdateDataTime and BGlightTime from it, and SetElec reads SetDn.
    ''' </summary>
    Public Class ModuleValue
        Public Length As Long
        Public ModBtl As String
        Public ModSetting As String
        Public Addr As Integer                                      '设备编号
        Public U0 As Integer = 250 '额定电压
        Public Ubb As Integer = 1  '电压变比
        Public I0 As Integer = 5  '额定电流
        Public Ibb As Integer = 1 '电流变比
        Public ModType As String = "" '设备型号
        Public Version As String = "" '软件版本
        Public DataType As CommandType '当前返回命令类型
        Public GatherTime As String '采集时间
        ''' <summary>
        ''' DealData fills this with names mapped to "value,unit,time" strings. A 97-byte reply
        ''' stores its instantaneous values here, and a 47-byte reply stores its energy totals.
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String) '数值
        Public ElecValueHsh As New Dictionary(Of String, String) '数值
        ''' <summary>
        ''' Ranges over 0-4 and is sent as the code 3-7 in the low hex digit of the communication
        ''' byte, as SetPara builds it and DealData reads it back.
        ''' </summary>
        Public BtlIndex As Integer '当前波特率下标
        Public ParityIndex As Integer '当前校验位下标(0-3依次为无校验，奇校验，偶校验，标记)
        Public UpdateDataTime As Integer '数据更新时间
        Public BGlightTime As Integer '背光时间
        ''' <summary>
        ''' After a 47-byte reply this holds only the numeric text of each energy total; after a
        ''' 97-byte reply it holds the full value,kWh,time strings.
        ''' </summary>
        Public DNArr As ArrayList '电能信息
        ''' <summary>
        ''' Four values indexed by ElecType in SetElec, in kWh; SetElec sends them as tenths.
        ''' </summary>
        Public SetDn(3) As Double
    End Class
    ''' <summary>
    ''' 命令类型枚举
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum CommandType
        SearchData = 1 '搜索一体化电力仪表
        ReadDcs = 2 '读直流采样系统数据
        ReadElec = 3 '读电能信息
        setElec = 5 '置电能参数
        ReadPara = 6 '读配置参数
        SetPara = 7 '设置配置参数
    End Enum
    ''' <summary>
    ''' 搜索命令
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SearchSingleCmd(ByVal Addr As Integer) As Byte()
        Dim crcstr As String
        ' Read request for function 3, start register 0 and count 9. The 9 registers come back as
        ' 18 data bytes plus 5 framing bytes, which is the 23-byte length DealData matches.
        Dim g(5) As Byte
        g(0) = Addr
        g(1) = &H3 '读取
        g(2) = 0
        g(3) = 0
        g(4) = 0
        g(5) = 9

        ' The result of CRC is padded to four hex digits. a is the high byte and b the low byte,
        ' and the low byte goes out first at g(6).
        Dim aa As Long = CRC(g)
        crcstr = Right$("0000" & Hex(aa), 4)
        Dim a As Byte = Val("&H" & crcstr.Substring(0, 2))
        Dim b As Byte = Val("&H" & crcstr.Substring(2, 2))
        ' ReDim Preserve keeps bytes 0-5 and adds room for the two check bytes, which must be
        ' computed over the six request bytes only.
        ReDim Preserve g(7)
        g(6) = b
        g(7) = a
        Return g
    End Function
    ''' <summary>
    ''' 读电能数据
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="Index">大于零</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadData(ByVal Addr As Integer, ByVal Index As Integer) As Byte()
        Dim crcstr As String
        Dim g(5) As Byte
        Dim aa As Long
        Dim a, b As Byte
        Dim sumstr As String = ""
        g(0) = Addr
        g(1) = &H3 '读取
        ' The start register is 32 + 48 * Index, split into high and low bytes. Index 1 gives 80 =
        ' &H0050, so g(2) = 0 and g(3) = &H50; the "&H.." text is converted to Byte implicitly.
        sumstr = Right$("0000" & Hex(32 + 48 * Index), 4)
        g(2) = ("&H" & Left(sumstr, 2))
        g(3) = ("&H" & Right(sumstr, 2))
        g(4) = 0
        ' 46 registers give a 97-byte reply (92 data bytes plus 5), which DealData parses as
        ' ReadDcs. The energy registers inside it start 25 registers in, at the same register
        ' ReadElec reads alone (32 + 25 = 57).
        g(5) = 46

        aa = CRC(g)
        crcstr = Right$("0000" & Hex(aa), 4)
        a = Val("&H" & crcstr.Substring(0, 2))
        b = Val("&H" & crcstr.Substring(2, 2))
        ReDim Preserve g(7)
        g(6) = b
        g(7) = a
        Return g
    End Function
    ''' <summary>
    ''' 读电能信息
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="Index"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadElec(ByVal Addr As Integer, ByVal Index As Integer)
        Dim crcstr As String
        Dim g(5) As Byte
        g(0) = Addr
        g(1) = &H3 '读取
        Dim sumstr As String
        Dim aa As Long
        Dim a, b As Byte
        ' Index 0 gives register 57 (00 39) and Index 1 gives 105 (00 69).
        sumstr = Right$("0000" & Hex(57 + 48 * Index), 4)
        g(2) = ("&H" & Left(sumstr, 2))
        g(3) = ("&H" & Right(sumstr, 2))
        g(4) = 0
        ' 21 registers give a 47-byte reply, the length DealData treats as ReadElec.
        g(5) = 21

        aa = CRC(g)
        crcstr = Right$("0000" & Hex(aa), 4)
        a = Val("&H" & crcstr.Substring(0, 2))
        b = Val("&H" & crcstr.Substring(2, 2))
        ReDim Preserve g(7)
        g(6) = b
        g(7) = a
        Return g
    End Function
    ''' <summary>
    ''' 设置参数命令
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetPara(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim crcstr As String
        Dim g(16) As Byte
        Dim aa As Long
        Dim a, b As Byte
        Dim str As String = ""
        Dim v As String = ""
        g(0) = Addr
        ' Write request with function &H10, start register 4, 5 registers and 10 data bytes. The
        ' bytes are Addr, the parity/baud byte and four 16-bit values, the same registers a
        ' 23-byte read reply returns at Data(11) to Data(20).
        g(1) = &H10
        g(2) = 0
        g(3) = 4
        g(4) = 0
        g(5) = 5
        g(6) = 10
        g(7) = Int(mv.Addr)
        ' Parity in bits 7-6 and the baud code BtlIndex + 3 below them, as DealData reads it back:
        ' ParityIndex 1 and BtlIndex 3 give &H46.
        g(8) = mv.ParityIndex * 64 + mv.BtlIndex + 3
        ' Each 16-bit value is padded to four hex digits and split high byte first, so Ubb 1
        ' becomes 00 01. A value above &HFFFF keeps only its low four hex digits.
        str = Right$("0000" & Hex(mv.Ubb).Trim(), 4)
        v = Right$("0000" & Hex(mv.Ibb).Trim(), 4)
        g(9) = Val("&H" & str.Substring(0, 2))
        g(10) = Val("&H" & str.Substring(2, 2))
        g(11) = Val("&H" & v.Substring(0, 2))
        g(12) = Val("&H" & v.Substring(2, 2))
        str = Right$("0000" & Hex(mv.UpdateDataTime).Trim(), 4)
        v = Right$("0000" & Hex(mv.BGlightTime).Trim(), 4)
        g(13) = Val("&H" & str.Substring(0, 2))
        g(14) = Val("&H" & str.Substring(2, 2))
        g(15) = Val("&H" & v.Substring(0, 2))
        g(16) = Val("&H" & v.Substring(2, 2))

        ' The CRC covers all 17 payload bytes before the array grows to 19.
        aa = CRC(g)
        crcstr = Right$("0000" & Hex(aa), 4)
        a = Val("&H" & crcstr.Substring(0, 2))
        b = Val("&H" & crcstr.Substring(2, 2))
        ReDim Preserve g(18)
        g(17) = b
        g(18) = a
        Return g
    End Function
    ''' <summary>
    ''' 设置电能参数
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="Index">第几组参数（0-3）</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetElec(ByVal Addr As Integer, ByVal mv As ModuleValue, ByVal index As Integer, ByVal ElecType As Integer)
        Dim crcstr As String
        Dim g(16) As Byte
        Dim aa As Long
        Dim a, b As Byte
        Dim str As String = ""
        Dim v As String = ""
        g(0) = Addr
        ' Frame with function byte &HF4 and fixed bytes in positions 4-12. Only g(3) and the four
        ' value bytes change with the arguments.
        g(1) = &HF4 '命令
        g(2) = 3
        ' g(3) is 126, 146, 166 or 186 for groups 0-3, plus 4 * ElecType. Index 1 with ElecType 2
        ' gives 154, and an index outside 0-3 leaves g(3) at 0.
        Select Case index
            Case 0
                g(3) = 126 + 4 * ElecType '数据标识
            Case 1
                g(3) = 146 + 4 * ElecType
            Case 2
                g(3) = 166 + 4 * ElecType
            Case 3
                g(3) = 186 + 4 * ElecType
        End Select
        g(4) = 1 '数据个数
        g(5) = 4 '数据类型
        g(6) = 4 '数据长度
        g(7) = 0 '数据内容
        g(8) = 255   '数据内容
        g(9) = 1   '数据内容
        g(10) = 254   '数据内容
        g(11) = 2   '数据内容
        g(12) = 253   '数据内容
        ' The value goes out in tenths of a kWh, the count DealData reads back: 55.5 gives 555 =
        ' &H22B, sent as 00 00 02 2B.
        Dim nn As Double = mv.SetDn(ElecType) * 10
        ' Hex rounds the Double to a whole number. Padding and Right$ then keep eight hex digits,
        ' which Mid splits into four bytes, high byte first.
        str = Right$("0000000000" & Hex(nn), 8)
        g(13) = Val("&h" & Mid(str, 1, 2))
        g(14) = Val("&h" & Mid(str, 3, 2))
        g(15) = Val("&h" & Mid(str, 5, 2))
        g(16) = Val("&h" & Mid(str, 7, 2))

        ' The check bytes are computed over the 17 bytes before the resize, as in SetPara.
        aa = CRC(g)
        crcstr = Right$("0000" & Hex(aa), 4)
        a = Val("&H" & crcstr.Substring(0, 2))
        b = Val("&H" & crcstr.Substring(2, 2))
        ReDim Preserve g(18)
        g(17) = b
        g(18) = a
        Return g
    End Function
    ''' <summary>
    ''' 处理数据，返回解析后的类
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DealData(ByVal Data As Byte(), ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        ' Returns Nothing when JudgeCheck rejects the frame or the function byte is neither 3 nor
        ' &H10. A function-3 reply of any other length returns a ModuleValue with only its
        ' defaults set.
        Dim mv As New ModuleValue
        Dim H As New Dictionary(Of String, String)
        Dim DL As New Dictionary(Of String, String)
        ' PW stays 1. Multiplying a byte by it first makes each product a Double, so Data(3) *
        ' &H1000000 cannot overflow Integer when the top byte is 128 or more.
        Dim PW As Double = 1.0
        Dim u1, i1, PW0, U00 As Double
        Dim str As String = ""
        Dim tmpDN As Double
        Dim tmpV As String
        Dim aa As New ArrayList
        PW = 1
        If JudgeCheck(Data) Then
            ' For function 3 the byte count at Data(2) is not read. The reply type comes from the
            ' total length, and the data starts at Data(3), two bytes per register, high byte
            ' first.
            If Data(1) = &H3 Then
                Select Case Data.Length
                    Case 23
                        ' Search and read-parameter replies are both 23 bytes, so CommandName must
                        ' hold "读配置参数" before this call to get ReadPara. It is cleared here, so
                        ' the next 23-byte reply counts as a search unless it is set again.
                        If CommandName.Trim() = "读配置参数" Then
                            mv.DataType = CommandType.ReadPara
                            CommandName = ""
                        Else
                            mv.DataType = CommandType.SearchData
                        End If
                        str = Right$("00" & Hex(Data(3)), 2)
                        ' Each hex digit of Data(3) becomes part of the model text: Data(3) = &H52
                        ' and Data(4) = &H07 give "EX5-207".
                        mv.ModType = "EX" & Left(str, 1) & "-" & Right(str, 1) & Right$("00" & Hex(Data(4)), 2)
                        ' The hex digits of Data(6) are read as a decimal number: &H12 gives 12,
                        ' then 1.2, so Version is "V1.2".
                        Dim xx As String = Format(Val(Hex(Data(6))) / 10.0, "#0.0")
                        mv.Version = "V" & xx
                        mv.U0 = PW * Data(7) * 256 + Data(8)  'U0
                        ' Divided by 10 as a Double, then stored in an Integer field, so the
                        ' tenths are rounded away.
                        mv.I0 = (PW * Data(9) * 256 + Data(10)) / 10 'I0
                        mv.Addr = Data(11)
                        ' Data(12) is the byte SetPara builds at g(8). The high hex digit, passed
                        ' through ZHuanHuan, selects ParityIndex by its first two characters. The
                        ' low digit 3-7 maps back to BtlIndex 0-4, and any other digit leaves
                        ' BtlIndex at 0.
                        tmpV = Right$("00" & Hex(Data(12)).Trim, 2)
                        str = ZHuanHuan(Mid(tmpV, 1, 1))
                        Select Case Mid(str, 1, 2)
                            Case "00"
                                mv.ParityIndex = 0
                            Case "01"
                                mv.ParityIndex = 1
                            Case "10"
                                mv.ParityIndex = 2
                            Case "11"
                                mv.ParityIndex = 3
                        End Select
                        Select Case Mid(tmpV, 2, 1)
                            Case "3"
                                mv.BtlIndex = 0
                            Case "4"
                                mv.BtlIndex = 1
                            Case "5"
                                mv.BtlIndex = 2
                            Case "6"
                                mv.BtlIndex = 3
                            Case "7"
                                mv.BtlIndex = 4
                        End Select
                        ' Data(13) to Data(20) hold the four 16-bit values in the same order
                        ' SetPara writes them.
                        mv.Ubb = PW * Data(13) * 256 + Data(14)
                        mv.Ibb = PW * Data(15) * 256 + Data(16)
                        mv.UpdateDataTime = PW * Data(17) * 256 + Data(18)
                        mv.BGlightTime = PW * Data(19) * 256 + Data(20)
                    Case 47
                        mv.DataType = CommandType.ReadElec
                        ' The 47-byte reply holds six 32-bit counts in tenths at Data(3) to
                        ' Data(26) and six 16-bit fractions in ten-thousandths at Data(33) to
                        ' Data(44). Each total is count / 10 + fraction / 10000.
                        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' Example: 00 00 02 2B in Data(3-6) is 555, so 55.5. Data(33-34) = 00 32
                        ' adds 0.005, giving "55.5050,kWh,time".
                        tmpDN = PW * Data(3) * &H1000000 + PW * Data(4) * &H10000 + PW * Data(5) * &H100 + Data(6)
                        tmpDN = tmpDN / 10
                        str = Format(tmpDN + (PW * Data(33) * 256 + Data(34)) / 10000, "#0.0000")
                        str = str & ",kWh," & mv.GatherTime
                        DL.Add("正向有功总电能", str)
                        ' Only the number before the first comma goes into DNArr.
                        aa.Add(str.Split(",")(0))

                        tmpDN = PW * Data(7) * &H1000000 + PW * Data(8) * &H10000 + PW * Data(9) * &H100 + Data(10)
                        tmpDN = tmpDN / 10
                        str = Format(tmpDN + (PW * Data(35) * 256 + Data(36)) / 10000, "#0.0000")
                        str = str & ",kWh," & mv.GatherTime
                        DL.Add("反向有功总电能", str)
                        aa.Add(str.Split(",")(0))

                        ' Forward reactive is read from Data(15) before total active at Data(11).
                        ' DNArr order is therefore forward active, reverse active, forward
                        ' reactive, reverse reactive, total active, total reactive.
                        tmpDN = PW * Data(15) * &H1000000 + PW * Data(16) * &H10000 + PW * Data(17) * &H100 + Data(18)
                        tmpDN = tmpDN / 10
                        str = Format(tmpDN + (PW * Data(39) * 256 + Data(40)) / 10000, "#0.0000")
                        str = str & ",kWh," & mv.GatherTime
                        DL.Add("正向无功总电能", str)
                        aa.Add(str.Split(",")(0))

                        tmpDN = PW * Data(19) * &H1000000 + PW * Data(20) * &H10000 + PW * Data(21) * &H100 + Data(22)
                        tmpDN = tmpDN / 10
                        str = Format(tmpDN + (PW * Data(41) * 256 + Data(42)) / 10000, "#0.0000")
                        str = str & ",kWh," & mv.GatherTime
                        DL.Add("反向无功总电能", str)
                        aa.Add(str.Split(",")(0))

                        tmpDN = PW * Data(11) * &H1000000 + PW * Data(12) * &H10000 + PW * Data(13) * &H100 + Data(14)
                        tmpDN = tmpDN / 10
                        str = Format(tmpDN + (PW * Data(37) * 256 + Data(38)) / 10000, "#0.0000")
                        str = str & ",kWh," & mv.GatherTime
                        DL.Add("总有功电能", str)
                        aa.Add(str.Split(",")(0))

                        tmpDN = PW * Data(23) * &H1000000 + PW * Data(24) * &H10000 + PW * Data(25) * &H100 + Data(26)
                        tmpDN = tmpDN / 10
                        str = Format(tmpDN + (PW * Data(43) * 256 + Data(44)) / 10000, "#0.0000")
                        str = str & ",kWh," & mv.GatherTime
                        DL.Add("总无功电能", str)
                        aa.Add(str.Split(",")(0))
                        mv.DNArr = aa
                        ' For this reply type the energy totals go to ValueHsh.
                        mv.ValueHsh = DL
                    Case 97
                        mv.DataType = CommandType.ReadDcs
                        ' The 97-byte reply holds 16-bit values divided by 10000 and scaled by a
                        ' power of ten from Data(77) to Data(81). Voltages use uu, currents ii,
                        ' active power pp, reactive power qq and apparent power ss.
                        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        Dim uu, ii, pp, qq, ss As Integer
                        Dim flag As String
                        uu = Data(77)
                        ii = Data(78)
                        pp = Data(79)
                        qq = Data(80)
                        ss = Data(81)
                        ' Data(82) becomes two hex digits, and each is passed through ZHuanHuan.
                        ' The fifth character of the joined result sets the sign of the active and
                        ' reactive powers.
                        flag = Right$("00" & Hex(Data(82)), 2)
                        flag = ZHuanHuan(Mid(flag, 1, 1)) & ZHuanHuan(Mid(flag, 2, 1))
                        ' Data(3-4) = &H2710 is 10000, so with uu = 2 the A-phase voltage is 1 *
                        ' 100 = 100. The Double becomes text when it is assigned to str.
                        str = (PW * Data(3) * 256 + Data(4)) / 10000 * System.Math.Pow(10, uu)
                        str = str & ",V," & mv.GatherTime
                        H.Add("A相电压", str)
                        str = (PW * Data(5) * 256 + Data(6)) / 10000 * System.Math.Pow(10, uu)
                        str = str & ",V," & mv.GatherTime
                        H.Add("B相电压", str)
                        str = (PW * Data(7) * 256 + Data(8)) / 10000 * System.Math.Pow(10, uu)
                        str = str & ",V," & mv.GatherTime
                        H.Add("C相电压", str)

                        str = (PW * Data(9) * 256 + Data(10)) / 10000 * System.Math.Pow(10, uu)
                        str = str & ",V," & mv.GatherTime
                        H.Add("AB线电压", str)
                        str = (PW * Data(11) * 256 + Data(12)) / 10000 * System.Math.Pow(10, uu)
                        str = str & ",V," & mv.GatherTime
                        H.Add("BC线电压", str)
                        str = (PW * Data(13) * 256 + Data(14)) / 10000 * System.Math.Pow(10, uu)
                        str = str & ",V," & mv.GatherTime
                        H.Add("CA线电压", str)

                        str = (PW * Data(15) * 256 + Data(16)) / 10000 * System.Math.Pow(10, ii)
                        str = str & ",A," & mv.GatherTime
                        H.Add("A相电流", str)
                        str = (PW * Data(17) * 256 + Data(18)) / 10000 * System.Math.Pow(10, ii)
                        str = str & ",A," & mv.GatherTime
                        H.Add("B相电流", str)
                        str = (PW * Data(19) * 256 + Data(20)) / 10000 * System.Math.Pow(10, ii)
                        str = str & ",A," & mv.GatherTime
                        H.Add("C相电流", str)
                        ' When the flag character is "1", total and per-phase active and reactive
                        ' powers are negated; apparent powers and power factors are never negated.
                        If Mid(flag, 5, 1) = "1" Then
                            str = ((-1) * (PW * Data(21) * 256 + Data(22)) / 10000) * System.Math.Pow(10, pp)
                        Else
                            str = ((PW * Data(21) * 256 + Data(22)) / 10000) * System.Math.Pow(10, pp)
                        End If
                        str = str & ",kW," & mv.GatherTime
                        H.Add("有功功率", str)

                        If Mid(flag, 5, 1) = "1" Then
                            str = ((-1) * (PW * Data(23) * 256 + Data(24)) / 10000) * System.Math.Pow(10, qq)
                        Else
                            str = ((PW * Data(23) * 256 + Data(24)) / 10000) * System.Math.Pow(10, qq)
                        End If
                        str = str & ",kvar," & mv.GatherTime
                        H.Add("无功功率", str)

                        str = ((PW * Data(25) * 256 + Data(26)) / 10000) * System.Math.Pow(10, ss)
                        str = str & ",kVA," & mv.GatherTime
                        H.Add("视在功率", str)

                        ' Power factors come from BM on the two bytes divided by 10000, with no
                        ' exponent and an empty unit field.
                        str = (BM(Data(27), Data(28)) / 10000)
                        str = str & ",," & mv.GatherTime
                        H.Add("功率因数", str)

                        If Mid(flag, 5, 1) = "1" Then
                            str = ((-1) * (PW * Data(29) * 256 + Data(30)) / 10000) * System.Math.Pow(10, pp)
                        Else
                            str = ((PW * Data(29) * 256 + Data(30)) / 10000) * System.Math.Pow(10, pp)
                        End If
                        str = str & ",kW," & mv.GatherTime
                        H.Add("A相有功功率", str)

                        If Mid(flag, 5, 1) = "1" Then
                            str = ((-1) * (PW * Data(31) * 256 + Data(32)) / 10000) * System.Math.Pow(10, pp)
                        Else
                            str = ((PW * Data(31) * 256 + Data(32)) / 10000) * System.Math.Pow(10, pp)
                        End If
                        str = str & ",kW," & mv.GatherTime
                        H.Add("B相有功功率", str)
                        If Mid(flag, 5, 1) = "1" Then
                            str = ((-1) * (PW * Data(33) * 256 + Data(34)) / 10000) * System.Math.Pow(10, pp)
                        Else
                            str = ((PW * Data(33) * 256 + Data(34)) / 10000) * System.Math.Pow(10, pp)
                        End If
                        str = str & ",kW," & mv.GatherTime
                        H.Add("C相有功功率", str)

                        If Mid(flag, 5, 1) = "1" Then
                            str = ((-1) * (PW * Data(35) * 256 + Data(36)) / 10000) * System.Math.Pow(10, qq)
                        Else
                            str = ((PW * Data(35) * 256 + Data(36)) / 10000) * System.Math.Pow(10, qq)
                        End If
                        str = str & ",kvar," & mv.GatherTime
                        H.Add("A相无功功率", str)

                        If Mid(flag, 5, 1) = "1" Then
                            str = ((-1) * (PW * Data(37) * 256 + Data(38)) / 10000) * System.Math.Pow(10, qq)
                        Else
                            str = ((PW * Data(37) * 256 + Data(38)) / 10000) * System.Math.Pow(10, qq)
                        End If
                        str = str & ",kvar," & mv.GatherTime
                        H.Add("B相无功功率", str)
                        If Mid(flag, 5, 1) = "1" Then
                            str = ((-1) * (PW * Data(39) * 256 + Data(40)) / 10000) * System.Math.Pow(10, qq)
                        Else
                            str = ((PW * Data(39) * 256 + Data(40)) / 10000) * System.Math.Pow(10, qq)
                        End If
                        str = str & ",kvar," & mv.GatherTime
                        H.Add("C相无功功率", str)

                        str = ((PW * Data(41) * 256 + Data(42)) / 10000) * System.Math.Pow(10, ss)
                        str = str & ",kVA," & mv.GatherTime
                        H.Add("A相视在功率", str)
                        str = ((PW * Data(43) * 256 + Data(44)) / 10000) * System.Math.Pow(10, ss)
                        str = str & ",kVA," & mv.GatherTime
                        H.Add("B相视在功率", str)

                        str = ((PW * Data(45) * 256 + Data(46)) / 10000) * System.Math.Pow(10, ss)
                        str = str & ",kVA," & mv.GatherTime
                        H.Add("C相视在功率", str)


                        str = (BM(Data(47), Data(48)) / 10000)
                        str = str & ",," & mv.GatherTime
                        H.Add("A相功率因数", str)

                        str = (BM(Data(49), Data(50)) / 10000)
                        str = str & ",," & mv.GatherTime
                        H.Add("B相功率因数", str)

                        str = (BM(Data(51), Data(52)) / 10000)
                        str = str & ",," & mv.GatherTime
                        H.Add("C相功率因数", str)

                        ' Energy uses the same count / 10 + fraction / 10000 form as the 47-byte
                        ' reply. Counts sit at Data(53) to Data(76) and fractions at Data(83) to
                        ' Data(94), added in byte order.
                        tmpDN = PW * Data(53) * &H1000000 + PW * Data(54) * &H10000 + PW * Data(55) * &H100 + Data(56)
                        tmpDN = tmpDN / 10
                        str = Format(tmpDN + (PW * Data(83) * 256 + Data(84)) / 10000, "#0.0000")
                        str = str & ",kWh," & mv.GatherTime
                        DL.Add("正向有功电能", str)
                        ' Here DNArr receives the whole value,kWh,time string, unlike the 47-byte
                        ' case.
                        aa.Add(str)

                        tmpDN = PW * Data(57) * &H1000000 + PW * Data(58) * &H10000 + PW * Data(59) * &H100 + Data(60)
                        tmpDN = tmpDN / 10
                        str = Format(tmpDN + (PW * Data(85) * 256 + Data(86)) / 10000, "#0.0000")
                        str = str & ",kWh," & mv.GatherTime
                        DL.Add("反向有功电能", str)
                        aa.Add(str)

                        tmpDN = PW * Data(61) * &H1000000 + PW * Data(62) * &H10000 + PW * Data(63) * &H100 + Data(64)
                        tmpDN = tmpDN / 10
                        str = Format(tmpDN + (PW * Data(87) * 256 + Data(88)) / 10000, "#0.0000")
                        str = str & ",kWh," & mv.GatherTime
                        DL.Add("总有功电能", str)
                        aa.Add(str)

                        tmpDN = PW * Data(65) * &H1000000 + PW * Data(66) * &H10000 + PW * Data(67) * &H100 + Data(68)
                        tmpDN = tmpDN / 10
                        str = Format(tmpDN + (PW * Data(89) * 256 + Data(90)) / 10000, "#0.0000")
                        str = str & ",kWh," & mv.GatherTime
                        DL.Add("正向无功电能", str)
                        aa.Add(str)

                        tmpDN = PW * Data(69) * &H1000000 + PW * Data(70) * &H10000 + PW * Data(71) * &H100 + Data(72)
                        tmpDN = tmpDN / 10
                        str = Format(tmpDN + (PW * Data(91) * 256 + Data(92)) / 10000, "#0.0000")
                        str = str & ",kWh," & mv.GatherTime
                        DL.Add("反向无功电能", str)
                        aa.Add(str)

                        tmpDN = PW * Data(73) * &H1000000 + PW * Data(74) * &H10000 + PW * Data(75) * &H100 + Data(76)
                        tmpDN = tmpDN / 10
                        str = Format(tmpDN + (PW * Data(93) * 256 + Data(94)) / 10000, "#0.0000")
                        str = str & ",kWh," & mv.GatherTime
                        DL.Add("总无功电能", str)
                        aa.Add(str)
                        mv.DNArr = aa
                        ' Only the instantaneous values go to ValueHsh. DL is not stored in mv, so
                        ' the energy strings remain only in DNArr.
                        mv.ValueHsh = H
                End Select
                Return mv
            ElseIf Data(1) = &H10 Then
                ' Write replies are classified by the start register echoed at Data(2-3). 0004 is
                ' SetPara; 0039, 0069, 0099 and 00C9 (57 + 48 * group, for groups 0-3) and any
                ' other register are setElec.
                Dim v1 As String = Right$("0" & Hex(Data(2)), 2) & Right$("0" & Hex(Data(3)), 2)
                Select Case v1
                    Case "0039", "0069", "0099", "00C9"
                        mv.DataType = CommandType.setElec
                    Case "0004"
                        mv.DataType = CommandType.SetPara
                    Case Else
                        mv.DataType = CommandType.setElec
                End Select
                Return mv
            Else
                Return Nothing
            End If

        Else
            Return Nothing
        End If
    End Function
End Class
