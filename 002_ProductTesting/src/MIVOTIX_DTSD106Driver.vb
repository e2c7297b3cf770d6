''' <summary>
''' Builds Modbus RTU request frames for a three-phase meter reached by its bus address, and decodes
''' the meter's replies into ModuleValue records. Each builder lays out the address, a function code
''' (3 to read registers, 0x10 to write them), the start register and the count. It then appends the
''' LocalData.CRC result low byte first and returns the byte array for the caller to send. DealData
''' first runs LocalData.JudgeCheck on a reply, then picks a decoder from the function code and, for
''' reads, from the frame length. That length is fixed by the register count each read builder
''' requests: 21 for SearchSingleCmd, 53 for ReadData, 29 for ReadElec and 13 for ReadPara. SetPara
''' and the ReadPara branch of DealData share one byte layout, so parameters read back can be
''' changed and written again.
''' </summary>
Public Class MIVOTIX_DTSD106Driver
    '根据地址查找
    Public Function SearchSingleCmd(Addr As Integer) As Byte()
        Dim CRCA As String
        Dim MyCmd(5) As Byte, CRC&
        ' The address must be 0 to 255, since a larger Integer does not fit the Byte and throws.
        ' This frame reads 8 registers from register 0, and the 16 data bytes plus address,
        ' function, count and two CRC bytes make the 21-byte frame DealData treats as a search
        ' reply.
        MyCmd(0) = Addr
        MyCmd(1) = &H3
        MyCmd(2) = &H0
        MyCmd(3) = &H0
        MyCmd(4) = &H0
        MyCmd(5) = &H8
        CRC = LocalData.CRC(MyCmd)
        ' Zero-padding to four hex digits keeps the split below fixed. For a CRC of 0x3A5 the
        ' string is "03A5", giving high byte 0x03 and low byte 0xA5, which are sent as A5 then 03.
        CRCA = Right("0000" & Hex(CRC), 4)
        Dim CRcHigh As Byte, CRCLow As Byte
        CRcHigh = Val("&H" & CRCA.Substring(0, 2))
        CRCLow = Val("&H" & CRCA.Substring(2, 2))
        ' The array grows only after the CRC is computed, so the CRC covers the first six bytes
        ' alone. The check bytes then go low first, as Modbus RTU expects.
        ReDim Preserve MyCmd(7)
        MyCmd(6) = CRCLow
        MyCmd(7) = CRcHigh
        Return MyCmd
    End Function
    '读数据
    Public Function ReadData(Addr As Integer) As Byte()
        Dim CRCA As String
        Dim MyCmd(5) As Byte, CRC&
        MyCmd(0) = Addr
        MyCmd(1) = &H3
        MyCmd(2) = &H0
        ' Reads 0x18 = 24 registers from 0x0040, and the 48 data bytes make the 53-byte reply that
        ' DealData decodes as live measurements.
        MyCmd(3) = &H40
        MyCmd(4) = &H0
        MyCmd(5) = &H18
        CRC = LocalData.CRC(MyCmd)
        CRCA = Right("0000" & Hex(CRC), 4)
        Dim CRcHigh As Byte, CRCLow As Byte
        CRcHigh = Val("&H" & CRCA.Substring(0, 2))
        CRCLow = Val("&H" & CRCA.Substring(2, 2))
        ReDim Preserve MyCmd(7)
        MyCmd(6) = CRCLow
        MyCmd(7) = CRcHigh
        Return MyCmd
    End Function
    '读脉冲常数,电能
    Public Function ReadElec(Addr As Integer)
        Dim CRCA As String
        Dim MyCmd(5) As Byte, CRC&
        MyCmd(0) = Addr
        MyCmd(1) = &H3
        MyCmd(2) = &H0
        ' Reads 12 registers from 0x000C, which hold six 32-bit counters and give the 29-byte
        ' energy reply. No return type is declared, so the array comes back typed as Object.
        MyCmd(3) = &HC
        MyCmd(4) = &H0
        MyCmd(5) = &HC
        CRC = LocalData.CRC(MyCmd)
        CRCA = Right("0000" & Hex(CRC), 4)
        Dim CRcHigh As Byte, CRCLow As Byte
        CRcHigh = Val("&H" & CRCA.Substring(0, 2))
        CRCLow = Val("&H" & CRCA.Substring(2, 2))
        ReDim Preserve MyCmd(7)
        MyCmd(6) = CRCLow
        MyCmd(7) = CRcHigh
        Return MyCmd
    End Function
    '读参数
    Public Function ReadPara(Addr As Integer)
        Dim CRCA As String
        Dim MyCmd(5) As Byte, CRC&
        MyCmd(0) = Addr
        MyCmd(1) = &H3
        MyCmd(2) = &H0
        ' Reads 4 registers from 0x0003, which give 8 data bytes and the 13-byte parameter reply.
        ' SetPara writes this same register block.
        MyCmd(3) = &H3
        MyCmd(4) = &H0
        MyCmd(5) = &H4
        CRC = LocalData.CRC(MyCmd)
        CRCA = Right("0000" & Hex(CRC), 4)
        Dim CRcHigh As Byte, CRCLow As Byte
        CRcHigh = Val("&H" & CRCA.Substring(0, 2))
        CRCLow = Val("&H" & CRCA.Substring(2, 2))
        ReDim Preserve MyCmd(7)
        MyCmd(6) = CRCLow
        MyCmd(7) = CRcHigh
        Return MyCmd
    End Function
    '写参数
    Public Function SetPara(Addr As Integer, Mv As ModuleValue)
        Dim CRCA As String
        Dim MyCmd(14) As Byte, CRC&
        MyCmd(0) = Addr
        ' Function 0x10 writes 4 registers from 0x0003 with a byte count of 8. Bytes 7 to 14 below
        ' must stay in the order DealData reads them from a ReadPara reply, which is Data(3) to
        ' Data(10).
        MyCmd(1) = &H10
        MyCmd(2) = &H0
        MyCmd(3) = &H3
        MyCmd(4) = &H0
        MyCmd(5) = &H4
        MyCmd(6) = &H8
        ' Byte 0 is the address the frame goes to, while this first data byte is Mv.Addr, which
        ' DealData reads back as the module address.
        MyCmd(7) = Mv.Addr
        '校验，规约，波特率，端子接法
        CRCA = Right(LocalData.Bin(Mv.VerfyIndex, ""), 2) & "00"
        CRCA = LocalData.BCDToHex(CRCA)
        ' Str puts a leading space before a positive number, so Trim is needed before the digit
        ' joins the hex text.
        CRCA = CRCA & Trim(Str(Mv.BtlIndex + 3))
        ' The trailing "&" makes Val read the text as a Long hex literal. A result above 255 would
        ' not fit the Byte and throws.
        MyCmd(8) = Val("&H" & CRCA & "&")
        ' Ratios are sent big-endian: an Ubb of 1000 becomes 0x03 then 0xE8, and DealData rebuilds
        ' it as Data(5) * 256 + Data(6).
        MyCmd(9) = Val(Mv.Ubb) \ 256
        MyCmd(10) = Val(Mv.Ubb) Mod 256
        MyCmd(11) = Val(Mv.Ibb) \ 256
        MyCmd(12) = Val(Mv.Ibb) Mod 256
        CRCA = ""
        ' The bit string is built right to left as A, then B, then C, then a leading 0, giving
        ' "0CBA". A True flag writes 0 and False writes 1, matching the positions 4, 3 and 2 that
        ' DealData checks. IAfx True, IBfx False and ICfx True give "0010".
        If Mv.IAfx Then
            CRCA = CRCA & "0"
        Else
            CRCA = CRCA & "1"
        End If
        If Mv.IBfx Then
            CRCA = "0" & CRCA
        Else
            CRCA = "1" & CRCA
        End If
        If Mv.ICfx Then
            CRCA = "0" & CRCA
        Else
            CRCA = "1" & CRCA
        End If
        CRCA = "0" & CRCA
        CRCA = LocalData.BCDToHex(CRCA)
        ' The period is stored in tens: 30 is sent as 3, and DealData multiplies by 10 when
        ' reading it back. Int drops any remainder, so 35 is also sent as 3.
        MyCmd(13) = Int(Mv.UpdateDataTime / 10)
        MyCmd(14) = Val("&H" & CRCA & "&")
        CRC = LocalData.CRC(MyCmd)
        CRCA = Right("0000" & Hex(CRC), 4)
        Dim CRcHigh As Byte, CRCLow As Byte
        CRcHigh = Val("&H" & CRCA.Substring(0, 2))
        CRCLow = Val("&H" & CRCA.Substring(2, 2))
        ' The CRC covers bytes 0 to 14, and the array grows to 17 bytes only after it is computed.
        ReDim Preserve MyCmd(16)
        MyCmd(15) = CRCLow
        MyCmd(16) = CRcHigh
        Return MyCmd
    End Function
    '配置电能
    Public Function SetDN(Addr As Integer, Mv As ModuleValue, Index As Integer)
        ' The payload length comes from the entry count of Mv.ValueHsh, four bytes per entry,
        ' while the register count and byte count below are fixed. The frame agrees with itself
        ' only when ValueHsh holds 4 entries for Index 4 and 1 entry otherwise.
        Dim dnzs As Integer = Mv.ValueHsh.Count, CRCA As String
        Dim MyCmd(dnzs * 4 - 1 + 7) As Byte, CRC&
        MyCmd(0) = Addr
        MyCmd(1) = &H10
        MyCmd(2) = &H0
        '第四个字节：8个开头电能低地址，4个开头电能高地址，  0000 00 00
        If Index = 4 Then
            MyCmd(3) = &HC
            MyCmd(4) = &H0
            MyCmd(5) = &H8
            MyCmd(6) = &H10
        Else
            MyCmd(3) = &HC + 2 * Index
            MyCmd(4) = &H0
            MyCmd(5) = &H2
            MyCmd(6) = &H4
        End If
        Dim Rates() As Double,
            AFx As String
        ReDim Rates(dnzs - 1)
        AFx = ""
        Dim MyArr(dnzs * 4 - 1) As Object
        ' Every payload byte is 0, so the frame writes zeros to the chosen counter registers
        ' whatever ValueHsh contains.
        For i As Integer = 0 To dnzs * 4 - 1
            MyArr(i) = 0
        Next
        For i As Integer = 0 To UBound(MyArr)
            MyCmd(7 + i) = MyArr(i)

        Next
        CRC = LocalData.CRC(MyCmd)
        CRCA = Right("0000" & Hex(CRC), 4)
        Dim CRcHigh As Byte, CRCLow As Byte
        ' These names are swapped compared with the other builders, but so are the positions they
        ' are stored in below. The frame therefore still ends with the CRC value's low-order byte,
        ' then its high-order byte.
        CRCLow = Val("&H" & CRCA.Substring(0, 2))
        CRcHigh = Val("&H" & CRCA.Substring(2, 2))
        ReDim Preserve MyCmd(dnzs * 4 - 1 + 9)
        MyCmd(dnzs * 4 - 1 + 8) = CRcHigh
        MyCmd(dnzs * 4 - 1 + 9) = CRCLow
        Return MyCmd
    End Function
    '分析数据
    Public Function DealData(Data() As Byte, U0 As Double, I0 As Double, Ubb As Double, Ibb As Double) As ModuleValue
        '-----处理数据----
        Dim Ms As New ModuleValue, Hsh As New Dictionary(Of String, String), gl# = 1, _
            P# = 0, S# = 0, Q# = 0, Va As String = "", dnValue#
        Dim DnArr As New ArrayList
        ' gl stays 1 throughout, so every multiplication by gl leaves the value unchanged.
        gl = 1
        '汇总模块返回值
        '检查校验和
        If LocalData.JudgeCheck(Data) Then
            If Data(1) = &H3 Then '3为读数据   
                ' Length chooses the reply kind because each read builder requests a fixed
                ' register count. A function-3 reply of any other length returns a ModuleValue
                ' whose DataType is left at 0.
                Select Case Data.Length
                    Case 21 '地址返回
                        Ms.DataType = CommandType.SearchData
                        ' Data(9) is the low byte of the fourth register. Data(3) and Data(4) form
                        ' the first register, which is compared as a four-digit hex string to pick
                        ' the model text.
                        Ms.Addr = Data(9)

                        Va = Right("0" & Hex(Data(3)), 2) & Right("0" & Hex(Data(4)), 2)
                        Select Case Va
                            Case "E003" '多功能脉冲
                                Ms.ModType = "MIVOTIX-DTSD106三相电子式电能表"
                            Case "DB03"
                                Ms.ModType = "MIVOTIX-DTSD106"
                                ' Each hex digit of Data(18) becomes one part of the version, so
                                ' 0x21 gives "V2.1".
                                Ms.Version = "V" & Left(Hex(Data(18)), 1) & "." & Right(Hex(Data(18)), 1)
                            Case Else
                                Ms.ModType = "MIVOTIX-DTSD106"
                                ' The low byte of the first register is read as hex digits and
                                ' divided by 10, so 0x12 gives "12", then 1.2, then "V1.2".
                                Ms.Version = "V" & Format(Val(Hex(Data(4))) / 10, "#0.0")

                        End Select
                        ' Registers are big-endian, combined as high byte * 256 + low byte. I0 is
                        ' stored in tenths, so a raw 50 reads as 5.
                        Ms.U0 = gl * Data(5) * 256 + Data(6)
                        Ms.I0 = (gl * Data(7) * 256 + Data(8)) / 10
                        Ms.Ubb = gl * Data(11) * 256 + Data(12)
                        Ms.Ibb = gl * Data(13) * 256 + Data(14)
                        Ms.Btl = LocalData.P_BTL
                        Ms.ModSetting = LocalData.ComSettings
                    Case 53   '读数据
                        Ms.DataType = CommandType.ReadDcs
                        Ms.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' Scales come from the caller's arguments, not from the reply. S is the
                        ' primary voltage times its ratio, Q is the primary current times its
                        ' ratio, and P is their product. Every entry is stored as
                        ' "value,unit,time".
                        S = gl * U0 * Ubb
                        Q = gl * I0 * Ibb
                        P = gl * U0 * Ubb * I0 * Ibb
                        'A相电压
                        Va = Format(gl * (gl * Data(3) * 256 + Data(4)) * S / 10000, "#0.000")
                        Va = Va & ",V," & Ms.GatherTime
                        Hsh.Add("A相电压", Va)
                        'B相电压
                        Va = Format(gl * (gl * Data(5) * 256 + Data(6)) * S / 10000, "#0.000")
                        Va = Va & ",V," & Ms.GatherTime
                        Hsh.Add("B相电压", Va)
                        'C相电压
                        Va = Format(gl * (gl * Data(7) * 256 + Data(8)) * S / 10000, "#0.000")
                        Va = Va & ",V," & Ms.GatherTime
                        Hsh.Add("C相电压", Va)
                        'A相电流
                        Va = Format(gl * (gl * Data(9) * 256 + Data(10)) * Q / 10000, "#0.000")
                        Va = Va & ",A," & Ms.GatherTime
                        Hsh.Add("A相电流", Va)
                        'B相电流
                        Va = Format(gl * (gl * Data(11) * 256 + Data(12)) * Q / 10000, "#0.000")
                        Va = Va & ",A," & Ms.GatherTime
                        Hsh.Add("B相电流", Va)
                        'C相电流
                        Va = Format(gl * (gl * Data(13) * 256 + Data(14)) * Q / 10000, "#0.000")
                        Va = Va & ",A," & Ms.GatherTime
                        Hsh.Add("C相电流", Va)

                        '总有功功率
                        Va = Format(gl * LocalData.BM(Data(15), Data(16)) * 3 * P / 10000 / 1000, "#0.000")
                        Va = Va & ",kW," & Ms.GatherTime
                        Hsh.Add("总有功功率", Va)

                        '总无功功率
                        Va = Format(gl * LocalData.BM(Data(17), Data(18)) * 3 * P / 10000 / 1000, "#0.000")
                        Va = Va & ",kvar," & Ms.GatherTime
                        Hsh.Add("总无功功率", Va)

                        '总视在功率
                        Va = Format(gl * (gl * Data(19) * 256 + Data(20)) * 3 * P / 10000 / 1000, "#0.000")
                        Va = Va & ",kVA," & Ms.GatherTime
                        Hsh.Add("总视在功率", Va)

                        '总功率因素
                        Va = Format(gl * LocalData.BM(Data(21), Data(22)) / 10000, "#0.000")
                        Va = Va & ",," & Ms.GatherTime
                        Hsh.Add("总功率因数", Va)

                        'AC频率
                        Va = Format(gl * (gl * Data(23) * 256 + Data(24)) / 100, "#0.000")
                        Va = Va & ",Hz," & Ms.GatherTime
                        Hsh.Add("频率", Va)

                        'A相有功功率
                        Va = Format(gl * LocalData.BM(Data(25), Data(26)) * P / 10000 / 1000, "#0.000")
                        Va = Va & ",kW," & Ms.GatherTime
                        Hsh.Add("A相有功功率", Va)

                        'B相有功功率
                        Va = Format(gl * LocalData.BM(Data(27), Data(28)) * P / 10000 / 1000, "#0.000")
                        Va = Va & ",kW," & Ms.GatherTime
                        Hsh.Add("B相有功功率", Va)

                        'C相有功功率
                        Va = Format(gl * LocalData.BM(Data(29), Data(30)) * P / 10000 / 1000, "#0.000")
                        Va = Va & ",kW," & Ms.GatherTime
                        Hsh.Add("C相有功功率", Va)

                        'A相无功功率
                        Va = Format(gl * LocalData.BM(Data(31), Data(32)) * P / 10000 / 1000, "#0.000")
                        Va = Va & ",kvar," & Ms.GatherTime
                        Hsh.Add("A相无功功率", Va)

                        'B相无功功率
                        Va = Format(gl * LocalData.BM(Data(33), Data(34)) * P / 10000 / 1000, "#0.000")
                        Va = Va & ",kvar," & Ms.GatherTime
                        Hsh.Add("B相无功功率", Va)

                        'C相无功功率
                        Va = Format(gl * LocalData.BM(Data(35), Data(36)) * P / 10000 / 1000, "#0.000")
                        Va = Va & ",kvar," & Ms.GatherTime
                        Hsh.Add("C相无功功率", Va)

                        'A相视在功率
                        Va = Format(gl * (gl * Data(37) * 256 + Data(38)) * P / 10000 / 1000, "#0.000")
                        Va = Va & ",kVA," & Ms.GatherTime
                        Hsh.Add("A相视在功率", Va)

                        'B相视在功率
                        Va = Format(gl * (gl * Data(39) * 256 + Data(40)) * P / 10000 / 1000, "#0.000")
                        Va = Va & ",kVA," & Ms.GatherTime
                        Hsh.Add("B相视在功率", Va)

                        'C相视在功率
                        Va = Format(gl * (gl * Data(41) * 256 + Data(42)) * P / 10000 / 1000, "#0.000")
                        Va = Va & ",kVA," & Ms.GatherTime
                        Hsh.Add("C相视在功率", Va)

                        'A相备相功率因素
                        Va = Format(gl * LocalData.BM(Data(43), Data(44)) / 10000, "#0.000")
                        Va = Va & ",," & Ms.GatherTime
                        Hsh.Add("A相功率因数", Va)

                        'B相备相功率因素
                        Va = Format(gl * LocalData.BM(Data(45), Data(46)) / 10000, "#0.000")
                        Va = Va & ",," & Ms.GatherTime
                        Hsh.Add("B相功率因数", Va)

                        'C相备相功率因素
                        Va = Format(gl * LocalData.BM(Data(47), Data(48)) / 10000, "#0.000")
                        Va = Va & ",," & Ms.GatherTime
                        Hsh.Add("C相功率因数", Va)

                        '设备采集温度
                        Va = Format(gl * LocalData.BM(Data(49), Data(50)) / 100, "#0.00")
                        Va = Va & ",℃," & Ms.GatherTime
                        Hsh.Add("设备采集温度", Va)
                        ' Dictionary.Add throws on a repeated key, so every key in this branch
                        ' must stay distinct.
                        Ms.ValueHsh = Hsh
                    Case 29   '电能
                        Ms.DataType = CommandType.ReadElec
                        Ms.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' Energy scaling uses only the primary voltage and current, without the
                        ' ratios.
                        P = gl * U0 * I0
                        ' Each counter is four bytes, most significant first. Because 256 ^ 3 is a
                        ' Double, the sum is computed as a Double.
                        dnValue = gl * Data(3) * (256 ^ 3) + gl * Data(4) * (256 ^ 2) + gl * Data(5) * 256 + gl * Data(6)
                        '正向有功总电能
                        Va = Format(gl * dnValue * P / (500 * 36000), "#0.0000")
                        ' DnArr gets the bare numbers, without unit or time, in the same order the
                        ' keys are added.
                        DnArr.Add(Va)
                        Va = Va & ",kWh," & Ms.GatherTime
                        Hsh.Add("正向有功总电能", Va)

                        dnValue = gl * Data(7) * (256 ^ 3) + gl * Data(8) * (256 ^ 2) + gl * Data(9) * 256 + gl * Data(10)
                        '反向有功总电能
                        Va = Format(gl * dnValue * P / (500 * 36000), "#0.0000")
                        DnArr.Add(Va)
                        Va = Va & ",kWh," & Ms.GatherTime
                        Hsh.Add("反向有功总电能", Va)
                        dnValue = gl * Data(11) * (256 ^ 3) + gl * Data(12) * (256 ^ 2) + gl * Data(13) * 256 + gl * Data(14)
                        '正向无功总电能
                        Va = Format(gl * dnValue * P / (300 * 36000), "#0.0000")
                        DnArr.Add(Va)
                        Va = Va & ",kvarh," & Ms.GatherTime
                        Hsh.Add("正向无功总电能", Va)

                        dnValue = gl * Data(15) * (256 ^ 3) + gl * Data(16) * (256 ^ 2) + gl * Data(17) * 256 + gl * Data(18)
                        '反向无功总电能
                        Va = Format(gl * dnValue * P / (300 * 36000), "#0.0000")
                        DnArr.Add(Va)
                        Va = Va & ",kvarh," & Ms.GatherTime
                        Hsh.Add("反向无功总电能", Va)
                        dnValue = gl * Data(19) * (256 ^ 3) + gl * Data(20) * (256 ^ 2) + gl * Data(21) * 256 + gl * Data(22)
                        '总有功电能
                        Va = Format(gl * dnValue * P / (500 * 36000), "#0.0000")
                        DnArr.Add(Va)
                        Va = Va & ",kWh," & Ms.GatherTime
                        Hsh.Add("总有功电能", Va)
                        dnValue = gl * Data(23) * (256 ^ 3) + gl * Data(24) * (256 ^ 2) + gl * Data(25) * 256 + gl * Data(26)
                        '总无功电能
                        Va = Format(gl * dnValue * P / (300 * 36000), "#0.0000")
                        DnArr.Add(Va)
                        Va = Va & ",kvarh," & Ms.GatherTime
                        Hsh.Add("总无功电能", Va)

                        Ms.DNArr = DnArr

                        Ms.ValueHsh = Hsh
                    Case 13   '读参数
                        Ms.DataType = CommandType.ReadPara
                        Ms.Addr = Data(3)
                        ' Data(4) is handled as an 8-character bit string, with the top two bits
                        ' giving VerfyIndex and the low four giving BtlIndex. Patterns not listed
                        ' leave the index at 0.
                        Va = Right(LocalData.Bin(Data(4), ""), 8)

                        Select Case Left(Va, 2)
                            Case "00"
                                Ms.VerfyIndex = 0
                            Case "01"
                                Ms.VerfyIndex = 1
                            Case "10"
                                Ms.VerfyIndex = 2
                            Case "11"
                                Ms.VerfyIndex = 3
                        End Select
                        Select Case Right(Va, 4)
                            Case "0011"
                                Ms.BtlIndex = 0
                            Case "0100"
                                Ms.BtlIndex = 1
                            Case "0101"
                                Ms.BtlIndex = 2
                            Case "0110"
                                Ms.BtlIndex = 3
                            Case "0111"
                                Ms.BtlIndex = 4
                        End Select
                        Ms.Ubb = gl * Data(5) * 256 + Data(6)
                        Ms.Ibb = gl * Data(7) * 256 + Data(8)
                        ' The period byte is in tens, the reverse of the division in SetPara.
                        Ms.UpdateDataTime = gl * Data(9) * 10
                        ' Only the low hex digit of Data(10) is kept and passed to
                        ' LocalData.ZHuanHuan. Characters 4, 3 and 2 of the result are read as the
                        ' A, B and C flags, with "0" meaning True, as SetPara writes them.
                        Va = Right("0" & Hex(Data(10)), 1)
                        Va = LocalData.ZHuanHuan(Right(Va, 1))
                        If Mid(Va, 4, 1) = "0" Then
                            Ms.IAfx = True
                        Else
                            Ms.IAfx = False
                        End If

                        If Mid(Va, 3, 1) = "0" Then
                            Ms.IBfx = True
                        Else
                            Ms.IBfx = False
                        End If

                        If Mid(Va, 2, 1) = "0" Then
                            Ms.ICfx = True
                        Else
                            Ms.ICfx = False
                        End If
                End Select
                Return Ms
            ElseIf Data(1) = &H10 Then '设置
                ' A write reply echoes the start register: 0x0003 marks a SetPara reply and 0x000C
                ' a SetDN reply for Index 0 or 4. Other start registers, such as those SetDN uses
                ' for Index 1 to 3, leave DataType at 0.
                Select Case Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
                    Case "0003"
                        Ms.DataType = CommandType.SetPara
                    Case "000C"
                        Ms.DataType = CommandType.setElec
                End Select
                Return Ms
            End If
        Else
            Return Nothing
        End If
        ' Reached for any function code other than 3 or 0x10.
        Return Nothing
    End Function
    ''' <summary>
    ''' Values start at 1, so a DataType of 0 marks a reply that DealData did not classify.
    ''' </summary>
    Public Enum CommandType
        SearchData = 1     '搜索数据
        ReadDcs = 2        '读我所表内数据
        ReadElec = 3       '读电能
        ReadDCSSJ = 4      '读DCS表内数据
        ReadPara = 5       '读参数
        SetPara = 6        '设置参数
        setElec = 7        '设置电能
    End Enum
    '多功能表返回值结构
    Public Class ModuleValue
        Public Length& '长度
        Public ModBtl$ '波特率
        Public ModSetting$ '串口设置
        Public Addr% '模块地址
        ''' <summary>
        ''' U0, I0, Ubb and Ibb default to 250, 5, 1 and 1. DealData fills them only from a search
        ''' or parameter reply, while its measurement and energy branches take the scales as
        ''' arguments instead.
        ''' </summary>
        Public U0% = 250  '一次电压
        Public I0% = 5   '一次电流
        Public Ubb% = 1  '电压变比
        Public Ibb% = 1  '电流变比
        Public Btl$ '波特率
        Public Version$ '版本
        Public Verfy$ '校验
        Public ModType$ = "" '模块类型
        Public DataType As CommandType
        Public GatherTime$ '采集时间
        ''' <summary>
        ''' Keys are measurement names and values are "value,unit,time" strings built by DealData.
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String)
        ''' <summary>
        ''' BtlIndex 0 to 4 matches baud code 3 to 7 in the low bits of the parameter byte, and
        ''' VerfyIndex 0 to 3 is that byte's top two bits.
        ''' </summary>
        Public BtlIndex%
        Public VerfyIndex%
        Public UpdateDataTime% '更新数据周期
        ''' <summary>
        ''' True means this phase's bit is 0 in the direction byte.
        ''' </summary>
        Public IAfx As Boolean
        Public IBfx As Boolean
        Public ICfx As Boolean
        ''' <summary>
        ''' Holds the six energy figures as strings, and is filled only from an energy reply.
        ''' </summary>
        Public DNArr As New ArrayList
    End Class
End Class
