''' <summary>
''' Builds Modbus-RTU request frames for an EX8-33 metering module and decodes its replies into
''' ModuleValue objects. Each builder fills in an address byte, function code 0x03 (read) or 0x10
''' (write), a register start address and count, plus data bytes for writes, then passes the array
''' to LocalData.AddCrc. DealData first validates a reply with LocalData.JudgeCheck. It then picks a
''' decoder from the function code and, for reads, from the reply length, which follows from the
''' register count each read builder requests. Where two reads request the same count,
''' LocalData.CommandName must be set before the reply is decoded, and DealData clears it after use.
''' </summary>
Public Class EX833IDriver
    ''' <summary>
    ''' Tags which request a decoded reply belongs to. Numbering starts at 1, so a ModuleValue whose
    ''' DataType is still 0 came from a reply DealData did not recognise.
    ''' </summary>
    Public Enum CommandType
        SingleSearch = 1
        ReadBasic = 2
        ReadElec = 3
        IWarn = 4
        ReadModelBasicPara = 5
        SetModelBasicPara = 6
        ClearElec = 7
        ReadIWarnUpper = 8
        SetIWarnUpper = 9
        ReadIWarnLower = 10
        SetIWarnLower = 11
    End Enum
    ''' <summary>
    ''' Used in both directions: the Set builders read its settings, and DealData fills only the
    ''' fields belonging to the reply type it found, leaving the rest at their defaults. BtlIndex
    ''' and ParityIndex are indexes, not raw register bits.
    ''' </summary>
    Public Class ModuleValue
        Public DataType As CommandType
        Public BtlIndex As Integer '倍率
        Public ParityIndex As Integer '校验方式
        Public Sblx As String '设备型号
        Public Addr As Integer '模块地址
        ''' <summary>
        ''' U0 and I0 feed the alarm-limit scaling in SetIWarnUpper and SetIWarnLower, so these
        ''' defaults apply whenever a caller does not overwrite them.
        ''' </summary>
        Public U0 As Integer = 250 '额定电压
        Public I0 As Integer = 5 '额定电流
        Public Ubb As Integer = 1 'PT
        Public Ibb As Integer = 1 'CT
        ''' <summary>
        ''' DealData replaces this with a new dictionary whose values are strings of the form
        ''' value,unit,gather time, such as 220.000,V followed by the timestamp.
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String) '节点号，数值

        Public GatherTime As String '采集时间
        Public Zxygzdn As Double '正向有功总电能
        Public CurDataUpdateCyc As Double '数据刷新周期
        Public BgLightTime As Double  '背光点亮时间
        Public Is_I_Positive_A As Boolean = True '电流方向A相 
        Public Is_I_Positive_B As Boolean = True '电流方向B相 
        Public Is_I_Positive_C As Boolean = True '电流方向C相 

        Public I_Warn_UpperLimit_A As Double '电流A相报警上限
        Public I_Warn_LowerLimit_A As Double '电流A相报警下限
        Public I_Warn_UpperLimit_B As Double '电流B相报警上限
        Public I_Warn_LowerLimit_B As Double '电流B相报警下限
        Public I_Warn_UpperLimit_C As Double '电流C相报警上限
        Public I_Warn_LowerLimit_C As Double '电流C相报警下限

        Public I_Warn_Upper As String '报警上限值
        Public I_Warn_Lower As String '报警下限值
    End Class
    Public Function SingleSearch(Addr As Integer) As Byte()
        ' Reads 6 registers from 0x0000. The bytes are address, function 3, start high/low and
        ' count high/low. The 12-byte reply gives Data.Length 17, which DealData handles as its
        ' search case. CByte throws OverflowException for an address outside 0 to 255.
        Dim Bin(5) As Byte
        Bin(0) = CByte(Addr)
        Bin(1) = &H3
        Bin(2) = &H0
        Bin(3) = &H0
        Bin(4) = &H0
        Bin(5) = &H6
        Return LocalData.AddCrc(Bin)
    End Function

    Public Function ReadBasic(Addr As Integer) As Byte()
        ' Reads 10 registers from 0x0040. The 20 data bytes make a 25-byte reply, which DealData's
        ' length-16 case decodes into voltages, currents and power.
        Dim Bin(5) As Byte
        Bin(0) = CByte(Addr)
        Bin(1) = &H3
        Bin(2) = &H0
        Bin(3) = &H40
        Bin(4) = &H0
        Bin(5) = &HA
        Return LocalData.AddCrc(Bin)
    End Function

    Public Function ReadElec(Addr As Integer) As Byte()
        ' Reads the two-register energy counter at 0x000C. Its 4-byte reply has the same length as
        ' IWarn's, so CommandName must say which request was sent.
        Dim Bin(5) As Byte
        Bin(0) = CByte(Addr)
        Bin(1) = &H3
        Bin(2) = &H0
        Bin(3) = &HC
        Bin(4) = &H0
        Bin(5) = &H2
        Return LocalData.AddCrc(Bin)
    End Function

    Public Function IWarn(Addr As Integer) As Byte()
        ' Reads 2 registers from 0x0064. It shares DealData's length-0 case with ReadElec and is
        ' told apart only by CommandName.
        Dim Bin(5) As Byte
        Bin(0) = CByte(Addr)
        Bin(1) = &H3
        Bin(2) = &H0
        Bin(3) = &H64
        Bin(4) = &H0
        Bin(5) = &H2
        Return LocalData.AddCrc(Bin)
    End Function

    Public Function ReadModelBasicPara(Addr As Integer) As Byte()
        ' Reads the 5 parameter registers from 0x0003 that SetModelBasicPara writes. The 10 data
        ' bytes land in DealData's length-6 case.
        Dim Bin(5) As Byte
        Bin(0) = CByte(Addr)
        Bin(1) = &H3
        Bin(2) = &H0
        Bin(3) = &H3
        Bin(4) = &H0
        Bin(5) = &H5
        Return LocalData.AddCrc(Bin)
    End Function
    ''' <summary>
    ''' 设置模块基本参数
    ''' </summary>
    Public Function SetModelBasicPara(Addr As Integer, ByVal mv As ModuleValue) As Byte()
        ' Writes 5 registers from 0x0003. Bin(6) is the byte count 10, and Bin(7) to Bin(16) hold
        ' the register bytes in the order DealData's length-6 case reads them back.
        Dim Bin(16) As Byte
        Bin(0) = CByte(Addr)
        Bin(1) = &H10
        Bin(2) = &H0
        Bin(3) = &H3
        Bin(4) = &H0
        Bin(5) = &H5
        Bin(6) = &HA
        ' The module address to store must fit in one byte, or the assignment throws.
        Bin(7) = Val(mv.Addr) '设置模块地址
        Dim Tempstr As String = ""
        ' Bin(8) packs parity into its top two bits and the ratio code BtlIndex + 3 into its low
        ' nibble, the layout DealData decodes. For ParityIndex 2 and BtlIndex 1, the high digit
        ' comes from bits 1000 and the low digit is 4, giving 0x84.
        Tempstr = Right(LocalData.Bin(mv.ParityIndex, ""), 2) & "00"
        Tempstr = LocalData.BCDToHex(Tempstr)
        ' Str puts a leading space before positive numbers, and Trim removes it so the hex text
        ' parses.
        Tempstr += Trim(Str(mv.BtlIndex + 3)) '3:1, 4:10 , 5:100, 6:其它（暂时只有1,10,100）
        Bin(8) = Val("&H" & Tempstr & "&")

        ' Ratios go out big-endian. A value above 65535 makes the high byte exceed 255, and the
        ' Byte assignment throws OverflowException.
        Bin(9) = Val(mv.Ubb) \ 256
        Bin(10) = Val(mv.Ubb) Mod 256

        Bin(11) = Val(mv.Ibb) \ 256
        Bin(12) = Val(mv.Ibb) Mod 256

        '数据刷新周期
        Bin(13) = Int(Val(mv.CurDataUpdateCyc) / 10)

        ' Bin(13) above stores the refresh cycle in tens, so 500 is sent as 50 and DealData
        ' multiplies it back by 10. The same string variable is now reused for the
        ' current-direction bits.
        Tempstr = ""

        ' A is appended first and then B and C are prefixed, so the string reads 0CBA: bit 0 is A,
        ' bit 1 is B and bit 2 is C, with 1 meaning reversed. Only A reversed gives 0001, which is
        ' byte 0x01.
        If mv.Is_I_Positive_A Then
            Tempstr += "0"
        Else
            Tempstr += "1"
        End If

        If mv.Is_I_Positive_B Then
            Tempstr = "0" & Tempstr
        Else
            Tempstr = "1" & Tempstr
        End If

        If mv.Is_I_Positive_C Then
            Tempstr = "0" & Tempstr
        Else
            Tempstr = "1" & Tempstr
        End If

        ' The leading 0 makes the string four bits wide, matching the nibble DealData inspects by
        ' position.
        Tempstr = "0" & Tempstr
        Tempstr = LocalData.BCDToHex(Tempstr)
        Bin(14) = Val("&H" & Tempstr & "&")

        '背光点亮时间
        Bin(15) = Val(mv.BgLightTime)
        '保留字节
        Bin(16) = 0

        ' Bin(15) above carries the backlight time as one byte, so values above 255 throw. Bin(16)
        ' is the reserved byte, sent as 0.
        Return LocalData.AddCrc(Bin)
    End Function

    ''' <summary>
    ''' 清除电能数值
    ''' </summary>
    ''' <param name="Addr">模块地址</param>
    Public Function ClearElec(Addr As Integer) As Byte()
        ' Writes zero to the two energy-counter registers at 0x000C that ReadElec reads. Bin(6) is
        ' the byte count 4, and Bin(7) to Bin(10) are the zeroed data. DealData recognises the
        ' module's echo by start address 000C.
        Dim Bin(10) As Byte
        Bin(0) = CByte(Addr)
        Bin(1) = &H10
        Bin(2) = &H0
        Bin(3) = &HC
        Bin(4) = &H0
        Bin(5) = &H2
        Bin(6) = &H4
        Bin(7) = &H0
        Bin(8) = &H0
        Bin(9) = &H0
        Bin(10) = &H0
        Return LocalData.AddCrc(Bin)
    End Function

#Region "电流报警"
    Public Function ReadIWarnUpper(Addr As Integer) As Byte()
        ' Reads 3 registers from 0x0028, one upper limit per phase. The reply is the same length
        ' as ReadIWarnLower's, so CommandName must name the upper-limit read.
        Dim Bin(5) As Byte
        Bin(0) = CByte(Addr)
        Bin(1) = &H3
        Bin(2) = &H0
        Bin(3) = &H28
        Bin(4) = &H0
        Bin(5) = &H3
        Return LocalData.AddCrc(Bin)
    End Function

    ''' <summary>
    ''' 设置电流报警上限值
    ''' </summary>
    ''' <remarks>这个报警值是需要转换后发送的</remarks>
    Public Function SetIWarnUpper(Addr As Integer, ByVal mv As ModuleValue) As Byte()
        ' Writes 3 registers from 0x0028 with byte count 6, one big-endian word per phase.
        Dim Bin(12) As Byte
        Bin(0) = CByte(Addr)
        Bin(1) = &H10
        Bin(2) = &H0
        Bin(3) = &H28
        Bin(4) = &H0
        Bin(5) = &H3
        Bin(6) = &H6
        ' Multiplying by value = 1 only forces Double arithmetic.
        Dim value As Double = 1
        ' Each limit is sent as limit * 10000 / Ibb / I0, the inverse of DealData's upper-limit
        ' decoding. With I0 5, Ibb 1 and a 1.0 A limit, 1 * 10000 / 1 / 5 = 2000 = 0x07D0, so
        ' Bin(7) = 7 and Bin(8) = 208. I0 and Ibb must be nonzero, must match what DealData later
        ' receives, and must keep the scaled word below 65536, or the Byte assignment throws.
        Bin(7) = (value * Val(mv.I_Warn_UpperLimit_A) * 10000 / mv.Ibb / mv.I0) \ 256
        Bin(8) = (value * Val(mv.I_Warn_UpperLimit_A) * 10000 / mv.Ibb / mv.I0) Mod 256

        Bin(9) = (value * Val(mv.I_Warn_UpperLimit_B) * 10000 / mv.Ibb / mv.I0) \ 256
        Bin(10) = (value * Val(mv.I_Warn_UpperLimit_B) * 10000 / mv.Ibb / mv.I0) Mod 256

        Bin(11) = (value * Val(mv.I_Warn_UpperLimit_C) * 10000 / mv.Ibb / mv.I0) \ 256
        Bin(12) = (value * Val(mv.I_Warn_UpperLimit_C) * 10000 / mv.Ibb / mv.I0) Mod 256
        Return LocalData.AddCrc(Bin)
    End Function

    Public Function ReadIWarnLower(Addr As Integer) As Byte()
        ' Reads the 3 lower-limit registers from 0x0034. It shares DealData's length-2 case with
        ' ReadIWarnUpper.
        Dim Bin(5) As Byte
        Bin(0) = CByte(Addr)
        Bin(1) = &H3
        Bin(2) = &H0
        Bin(3) = &H34
        Bin(4) = &H0
        Bin(5) = &H3
        Return LocalData.AddCrc(Bin)
    End Function

    ''' <summary>
    ''' 设置电流报警下限值
    ''' </summary>
    ''' <remarks>这个报警值是需要转换后发送的</remarks>
    Public Function SetIWarnLower(Addr As Integer, ByVal mv As ModuleValue) As Byte()
        ' Uses the same encoding as SetIWarnUpper, written to 0x0034.
        Dim Bin(12) As Byte
        Bin(0) = CByte(Addr)
        Bin(1) = &H10
        Bin(2) = &H0
        Bin(3) = &H34
        Bin(4) = &H0
        Bin(5) = &H3
        Bin(6) = &H6
        Dim value As Double = 1
        ' A 0.5 A limit with I0 5 and Ibb 1 becomes 1000 = 0x03E8, giving bytes 3 and 232.
        Bin(7) = (value * Val(mv.I_Warn_LowerLimit_A) * 10000 / mv.Ibb / mv.I0) \ 256
        Bin(8) = (value * Val(mv.I_Warn_LowerLimit_A) * 10000 / mv.Ibb / mv.I0) Mod 256

        Bin(9) = (value * Val(mv.I_Warn_LowerLimit_B) * 10000 / mv.Ibb / mv.I0) \ 256
        Bin(10) = (value * Val(mv.I_Warn_LowerLimit_B) * 10000 / mv.Ibb / mv.I0) Mod 256

        Bin(11) = (value * Val(mv.I_Warn_LowerLimit_C) * 10000 / mv.Ibb / mv.I0) \ 256
        Bin(12) = (value * Val(mv.I_Warn_LowerLimit_C) * 10000 / mv.Ibb / mv.I0) Mod 256
        Return LocalData.AddCrc(Bin)
    End Function

#End Region
    ''' <summary>
    ''' Returns Nothing when LocalData.JudgeCheck rejects the frame. Otherwise it always returns a
    ''' ModuleValue, even for an unrecognised reply. U0, I0, Ubb and Ibb scale raw readings and are
    ''' not taken from the frame.
    ''' </summary>
    Public Function DealData(Data As Byte(), U0 As Double, I0 As Double, Ubb As Double, Ibb As Double) As ModuleValue
        If LocalData.JudgeCheck(Data) = True Then
            Dim mv As New ModuleValue
            ' Multiplying by value = 1 first turns byte arithmetic into Double, so products such
            ' as Data(3) * 16777216 cannot overflow Integer.
            Dim value As Double = 1
            Dim total As String
            ' Data(1) is the function code: 0x03 for read replies and 0x10 for write echoes.
            Select Case Data(1)
                Case &H3
                    ' A read reply is address, function, byte count, data and two CRC bytes, so
                    ' Length - 9 equals the data byte count minus 4. Twelve bytes give 8, 20 give
                    ' 16, 4 give 0, 10 give 6 and 6 give 2. Any other length leaves DataType at 0.
                    Select Case Data.Length - 9
                        Case 8 '搜索
                            mv.DataType = CommandType.SingleSearch
                            mv.Addr = Data(9)
                            ' Data(3) and Data(4) form the model code as hex text, and only the
                            ' low byte is zero-padded. Unlisted codes give a string of asterisks.
                            total = Trim(Microsoft.VisualBasic.Hex(Data(3)) & Right("0" + Microsoft.VisualBasic.Hex(Data(4)), 2))

                            Select Case total
                                Case "E081"
                                    mv.Sblx = "EX8-33-I型"
                                Case "E082"
                                    mv.Sblx = "EX8-33-II型"
                                Case "E083"
                                    mv.Sblx = "EX8-33-III型"
                                Case "E084"
                                    mv.Sblx = "EX8-33-IV型"
                                Case Else
                                    mv.Sblx = "*******"
                            End Select

                            mv.U0 = value * Data(5) * 256 + Data(6)
                            ' I0 arrives in tenths but the field is Integer, so the result is
                            ' rounded: a raw 50 gives 5 and a raw 15 gives 2.
                            mv.I0 = (value * Data(7) * 256 + Data(8)) / 10
                            mv.Ubb = value * Data(11) * 256 + Data(12)
                            mv.Ibb = value * Data(13) * 256 + Data(14)
                        Case 16 '读取 ，液晶菜单的——"测量菜单，电能菜单和倍率设置"
                            mv.DataType = CommandType.ReadBasic
                            mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                            Dim hsh As New Dictionary(Of String, String)()
                            ' Raw readings are parts per 10000 of the rated value times the ratio.
                            ' With U0 250 and Ubb 1, a raw 8800 gives 8800 * 250 / 10000 = 220.000
                            ' V.
                            Dim TempU As Double = value * U0 * Ubb
                            Dim TempI As Double = value * I0 * Ibb
                            Dim TempP As Double = value * U0 * Ubb * I0 * Ibb
                            '电压
                            total = Format(value * (value * Data(3) * 256 + Data(4)) * TempU / 10000, "#0.000")
                            total = total + "," + "V" + "," & mv.GatherTime
                            hsh.Add("A相电压", total)
                            total = Format(value * (value * Data(5) * 256 + Data(6)) * TempU / 10000, "#0.000")
                            total = total + "," + "V" + "," & mv.GatherTime
                            hsh.Add("B相电压", total)
                            total = Format(value * (value * Data(7) * 256 + Data(8)) * TempU / 10000, "#0.000")
                            total = total + "," + "V" + "," & mv.GatherTime
                            hsh.Add("C相电压", total)
                            total = Format(value * (value * Data(9) * 256 + Data(10)) * TempU / 10000, "#0.000")
                            total = total + "," + "V" + "," & mv.GatherTime
                            hsh.Add("AB线电压", total)

                            total = Format(value * (value * Data(11) * 256 + Data(12)) * TempU / 10000, "#0.000")
                            total = total + "," + "V" + "," & mv.GatherTime
                            hsh.Add("BC线电压", total)

                            total = Format(value * (value * Data(13) * 256 + Data(14)) * TempU / 10000, "#0.000")
                            total = total + "," + "V" + "," & mv.GatherTime
                            hsh.Add("AC线电压", total)
                            '电流
                            total = Format(value * (value * Data(15) * 256 + Data(16)) * TempI / 10000, "#0.000")
                            total = total + "," + "A" + "," & mv.GatherTime
                            hsh.Add("A相电流", total)
                            total = Format(value * (value * Data(17) * 256 + Data(18)) * TempI / 10000, "#0.000")
                            total = total + "," + "A" + "," & mv.GatherTime
                            hsh.Add("B相电流", total)
                            total = Format(value * (value * Data(19) * 256 + Data(20)) * TempI / 10000, "#0.000")
                            total = total + "," + "A" + "," & mv.GatherTime
                            hsh.Add("C相电流", total)
                            '有功功率   功率公式  P*K=金额    千瓦时 1度 转为 度  P*3 *K /10000/1000
                            total = Format(value * LocalData.BM(Data(21), Data(22)) * 3 * TempP / 10000 / 1000, "#0.000")
                            total = total + "," + "kW" & "," & mv.GatherTime
                            hsh.Add("有功功率", total)

                            mv.ValueHsh = hsh
                        Case 0
                            ' Both 4-byte replies land here, so CommandName decides the decoder.
                            ' Any other name leaves DataType at 0.
                            If LocalData.CommandName = "读取电能参数" Then
                                mv.DataType = CommandType.ReadElec
                                mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                Dim hsh As New Dictionary(Of String, String)()
                                Dim TotalValue As Double = 0
                                ' value 为0.001kWh*10000/3600
                                TotalValue = value * Data(3) * 16777216 + value * Data(4) * 65536
                                TotalValue = TotalValue + (value * (Data(5)) * 256#) + value * Data(6)
                                '正向有功电能EP＝（有功电能累加计数器值×U0・I0）/（3.6×10 6 ×3600×1000）
                                TotalValue = value * TotalValue * U0 * I0 / 10800000
                                '精度
                                mv.Zxygzdn = Format(TotalValue, "0.0000")
                                ' The counter was scaled by U0 * I0 / 10800000, without the Ubb
                                ' and Ibb ratios. A count of 43200 at U0 250 and I0 5 gives 5 kWh.
                                ' Format rounds the value to four decimals before it is stored
                                ' back as a Double.
                                total = mv.Zxygzdn.ToString().Trim() & "," & "kWh" & "," & mv.GatherTime
                                hsh.Add("正向有功总电能", total)
                                mv.ValueHsh = hsh
                            ElseIf LocalData.CommandName = "电流报警" Then
                                mv.DataType = CommandType.IWarn
                                Dim StrIu, StrIl As String
                                ' Only the low hex digit of Data(4) and of Data(6), the low byte
                                ' of each register, is passed on to LocalData.ZHuanHuan.
                                StrIu = Right("0" + Microsoft.VisualBasic.Hex(Data(4)), 2)
                                StrIu = Right(StrIu, 1)
                                StrIu = LocalData.ZHuanHuan(StrIu)
                                mv.I_Warn_Upper = StrIu
                                StrIl = Right("0" + Microsoft.VisualBasic.Hex(Data(6)), 2)
                                StrIl = Right(StrIl, 1)
                                StrIl = LocalData.ZHuanHuan(StrIl)
                                mv.I_Warn_Lower = StrIl
                            End If
                            ' Cleared so that a later reply of the same length is not decoded
                            ' under this command name.
                            LocalData.CommandName = ""
                        Case 6 '读取模块基本参数
                            mv.DataType = CommandType.ReadModelBasicPara
                            mv.Addr = Data(3)
                            ' Data(4) is read as an 8-character bit string. The first two
                            ' characters give the parity index and the last four give the ratio
                            ' code, the inverse of the byte SetModelBasicPara builds. An unlisted
                            ' pattern leaves its index at 0, the same result as 00 or 0011.
                            Dim TotalStr As String = Right(LocalData.Bin(Data(4), ""), 8)
                            Dim B8 As String = Left(TotalStr, 2)
                            Select Case B8
                                Case "00"
                                    mv.ParityIndex = 0
                                Case "01"
                                    mv.ParityIndex = 1
                                Case "10"
                                    mv.ParityIndex = 2
                                Case "11"
                                    mv.ParityIndex = 3
                            End Select
                            Dim B4 As String = Right(TotalStr, 4)
                            Select Case B4
                                Case "0011" '1
                                    mv.BtlIndex = 0
                                Case "0100" ' 10
                                    mv.BtlIndex = 1
                                Case "0101" '100
                                    mv.BtlIndex = 2
                                Case "0110" '1000
                                    mv.BtlIndex = 3
                                Case "0111" '10000
                                    mv.BtlIndex = 4
                            End Select
                            '电压倍率
                            mv.Ubb = value * Data(5) * 256 + Data(6)
                            '电流倍率
                            mv.Ibb = value * Data(7) * 256 + Data(8)
                            '数据刷新周期
                            mv.CurDataUpdateCyc = CInt(Data(9)) * 10
                            ' Only the low hex digit of Data(10) holds the direction bits.
                            ' Positions 4, 3 and 2 of ZHuanHuan's result are phases A, B and C,
                            ' matching the 0CBA order written by SetModelBasicPara, with 0 meaning
                            ' positive.
                            Dim b6 As String = Right("0" + Microsoft.VisualBasic.Hex(Data(10)), 1)
                            b6 = LocalData.ZHuanHuan(b6) ' '0110 0001 ，去掉前四位，保留后四位
                            If Mid(b6, 4, 1) = "0" Then
                                mv.Is_I_Positive_A = True
                            Else
                                mv.Is_I_Positive_A = False
                            End If
                            If Mid(b6, 3, 1) = "0" Then
                                mv.Is_I_Positive_B = True
                            Else
                                mv.Is_I_Positive_B = False
                            End If
                            If Mid(b6, 2, 1) = "0" Then
                                mv.Is_I_Positive_C = True
                            Else
                                mv.Is_I_Positive_C = False
                            End If
                            '背光点亮时间
                            mv.BgLightTime = Data(11)
                        Case 2 '读取电流报警上下限值
                            ' Upper and lower replies both carry 6 data bytes. The decoding
                            ' reverses SetIWarnUpper, so 0x07D0 with I0 5 and Ibb 1 reads back as
                            ' 2000 / 10000 * 5 = 1.0.
                            If LocalData.CommandName = "读取电流报警上限值" Then
                                mv.DataType = CommandType.ReadIWarnUpper
                                mv.I_Warn_UpperLimit_A = value * (value * Data(3) * 256 + Data(4)) / 10000 * I0 * Ibb
                                mv.I_Warn_UpperLimit_B = value * (value * Data(5) * 256 + Data(6)) / 10000 * I0 * Ibb
                                mv.I_Warn_UpperLimit_C = value * (value * Data(7) * 256 + Data(8)) / 10000 * I0 * Ibb
                            ElseIf LocalData.CommandName = "读取电流报警下限值" Then
                                mv.DataType = CommandType.ReadIWarnLower
                                mv.I_Warn_LowerLimit_A = value * (value * Data(3) * 256 + Data(4)) / 10000 * I0 * Ibb
                                mv.I_Warn_LowerLimit_B = value * (value * Data(5) * 256 + Data(6)) / 10000 * I0 * Ibb
                                mv.I_Warn_LowerLimit_C = value * (value * Data(7) * 256 + Data(8)) / 10000 * I0 * Ibb
                            End If
                            LocalData.CommandName = ""
                    End Select

                Case &H10
                    ' A write echo carries the start register in Data(2) and Data(3), padded to
                    ' four uppercase hex digits. That address alone identifies which write was
                    ' acknowledged, and an unlisted address leaves DataType at 0.
                    Dim TotalStr As String = Right("0" + Microsoft.VisualBasic.Hex(Data(2)), 2) + Right("0" + Microsoft.VisualBasic.Hex(Data(3)), 2)
                    Select Case TotalStr
                        Case "0003" '设置模块基本参数
                            mv.DataType = CommandType.SetModelBasicPara
                        Case "000C" '清零电能
                            mv.DataType = CommandType.ClearElec
                        Case "0028" '电流报警
                            mv.DataType = CommandType.SetIWarnUpper
                        Case "0034" '电流报警
                            mv.DataType = CommandType.SetIWarnLower
                    End Select
            End Select
            Return mv
        Else
            Return Nothing
        End If
    End Function
End Class
