''' <summary>
''' Builds byte request frames for an addressed metering device and turns its reply frames back into
''' a ModuleValue. Each builder fills in the address, a function code, a two-byte start register and
''' a two-byte count or value, then returns the result of AddCrc on that array. DealData rejects a
''' reply when JudgeCheck fails. It then picks a decoding by the function-code byte and, for code 3,
''' by the total reply length, so those lengths must stay in step with the register counts the read
''' builders request. Readings are scaled by the U0, I0, Ubb and Ibb the caller passes in, which a
''' decoded SingleSearch reply can supply, and each is stored as a "value,unit,time" string.
''' </summary>
Public Class EX833IVDriver
    ''' <summary>
    ''' DealData stores one of these values in ModuleValue.DataType to say which kind of reply it
    ''' decoded. ReadSwitchState has no member of its own: its replies become ReadSwitchStateOut or
    ''' ReadSwitchStateIn according to the function code.
    ''' </summary>
    Public Enum CommandTYpe
        SingleSearch = 1
        ReadBasicPara = 2
        ReadElecPara = 3
        ReadModelBasicPara = 4
        SetModelBasicPara = 5
        ClarElec = 6
        ReadSwitchStateOut = 7  '柜体开出开关读取
        ReadSwitchStateIn = 8   '柜体开入开关读取
        SetSwitchState = 9      '柜体开关状态设置 
    End Enum
    '' <summary>
    '' 单点查询
    '' </summary>
    '' <returns></returns>
    '' <remarks></remarks>
    Function SingleSearch(ByVal Addr As Integer) As Byte()
        ' Six-byte read request: address, function code 3, start register 0x0000, register count
        ' 6. Six registers carry 12 data bytes, and with three leading and two trailing bytes that
        ' gives the 17-byte reply length DealData tests for.
        Dim data(5) As Byte
        ' Addr is narrowed to a Byte here, so a value outside 0–255 raises an overflow exception.
        data(0) = Addr
        data(1) = &H3
        data(2) = &H0
        data(3) = &H0
        data(4) = &H0
        data(5) = &H6
        Return AddCrc(data)
    End Function
    Function ReadBasicPara(ByVal Addr As Integer) As Byte()
        ' Requests 0x1C = 28 registers from 0x0040. That is 56 data bytes, giving the 61-byte
        ' reply that DealData decodes into voltages, currents and powers.
        Dim data(5) As Byte
        data(0) = Addr
        data(1) = &H3
        data(2) = &H0
        data(3) = &H40
        data(4) = &H0
        data(5) = &H1C
        Return AddCrc(data)
    End Function
    Function ReadElecPara(ByVal Addr As Integer) As Byte()
        ' Requests 12 registers from 0x000C. That is 24 data bytes, giving the 29-byte reply that
        ' DealData decodes as six 32-bit energy totals.
        Dim data(5) As Byte
        data(0) = Addr
        data(1) = &H3
        data(2) = &H0
        data(3) = &HC
        data(4) = &H0
        data(5) = &HC
        Return AddCrc(data)
    End Function
    Function ReadModelBasicPara(ByVal Addr As Integer) As Byte()
        ' Requests 5 registers from 0x0003, which matches the 15-byte reply case and the same
        ' register block that SetModelBasicPara writes.
        Dim data(5) As Byte
        data(0) = Addr
        data(1) = &H3
        data(2) = &H0
        data(3) = &H3
        data(4) = &H0
        data(5) = &H5
        Return AddCrc(data)
    End Function
    Function SetModelBasicPara(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        ' Write frame with function code 0x10: start 0x0003, 5 registers, byte count 0x0A, then
        ' ten value bytes in data(7) to data(16). They are laid out the same way DealData reads
        ' the 15-byte reply.
        Dim data(16) As Byte
        data(0) = Addr
        data(1) = &H10
        data(2) = &H0
        data(3) = &H3
        data(4) = &H0
        data(5) = &H5
        data(6) = &HA
        data(7) = Val(mv.Addr)
        Dim T As String = ""
        ' Upper hex digit of data(8): the last two characters of Bin for ParityIndex, followed by
        ' "00", then passed through BCDToHex. DealData reads parity back from the first two bit
        ' characters of this byte.
        T = Microsoft.VisualBasic.Right(Bin(mv.ParityIndex, ""), 2) & "00"
        T = BCDToHex(T)
        ' The lower hex digit is BtlIndex + 3, so BtlIndex 0–4 gives digits 3–7. DealData maps
        ' "0011" back to 0 and "0111" back to 4. Str puts a leading space in front of the number,
        ' and Trim removes it.
        T = T & Trim(Str(mv.BtlIndex + 3))
        data(8) = Val("&H" & T & "&")
        ' Ubb is split high byte first: 300 gives 1 in data(9) and 44 in data(10). DealData
        ' rebuilds it as high*256+low.
        data(9) = Val(mv.Ubb) \ 256
        data(10) = Val(mv.Ubb) Mod 256
        data(11) = Val(mv.Ibb) \ 256
        data(12) = Val(mv.Ibb) Mod 256
        ' Stored divided by ten and truncated: 25 gives Int(2.5) = 2. DealData multiplies by 10,
        ' so 25 reads back as 20.
        data(13) = Int(Val(mv.CurDataUpdateCyc) / 10)
        T = ""
        ' Builds a bit string from right to left. A is the last character, B and then C are put in
        ' front of it, and a leading "0" is added last. "1" marks a phase whose flag is False, so
        ' only A False gives "0001". DealData reads characters 4, 3 and 2 back as A, B and C.
        If mv.Is_I_Positive_A = True Then
            T = T & "0"
        Else
            T = T & "1"
        End If
        If mv.Is_I_Positive_B = True Then
            T = "0" & T
        Else
            T = "1" & T
        End If
        If mv.Is_I_Positive_C = True Then
            T = "0" & T
        Else
            T = "1" & T
        End If
        T = "0" & T
        T = BCDToHex(T)
        data(14) = Val("&H" & T & "&")

        ' The backlight time must fit in one byte; a value above 255 overflows the Byte
        ' conversion.
        data(15) = Val(mv.BgLightTime)
        ' The last value byte is always zero.
        data(16) = &H0

        Return AddCrc(data)
    End Function
    ''' <summary>
    ''' Index 0–3 writes zeros to one two-register block starting at 0x000C + 2*Index. Index 4
    ''' zeroes all eight registers 0x000C–0x0013 in one frame. DealData recognises the echoed starts
    ''' 000C, 000E, 0010 and 0012 as ClarElec.
    ''' </summary>
    Function ClarElec(ByVal Addr As Integer, ByVal Index As Integer) As Byte()
        Dim data(10) As Byte
        ' Start register as hex text. Index 1 gives 14, Hex gives "E" and M is "00E", so the high
        ' byte is "00" and the low byte is "0E". Index 2 gives "0010".
        Dim M As String = Microsoft.VisualBasic.Right("00" & Hex(12 + Index * 2), 4)
        data(0) = Addr
        data(1) = &H10
        If Index = 4 Then
            ' Grows the frame to 23 bytes and keeps the address and function code. data(2) is
            ' still 0 from initialisation, so the start is 0x000C, with 8 registers and 16 zero
            ' bytes.
            ReDim Preserve data(22)
            data(3) = &HC
            data(4) = &H0
            data(5) = &H8
            data(6) = &H10
            For i = 0 To 15
                data(7 + i) = &H0
            Next
        Else
            ' The "&H.." strings are assigned to Byte through implicit conversion of hex text.
            data(2) = "&H" & Left(M, 2)
            data(3) = "&H" & Microsoft.VisualBasic.Right(M, 2)
            data(4) = &H0
            data(5) = &H2
            data(6) = &H4
            For i = 0 To 3
                data(7 + i) = &H0
            Next
        End If
        Return AddCrc(data)
    End Function
    ''' <summary>
    ''' Reads from start 0x0000, with SwitchNumber as a count sent high byte first. GNM becomes the
    ''' function code, and DealData decodes replies only for codes 1 and 2.
    ''' </summary>
    Function ReadSwitchState(ByVal Addr As Integer, ByVal GNM As Integer, ByVal SwitchNumber As Integer) As Byte()
        '柜体开关状态查询
        Dim data(5) As Byte
        data(0) = Addr
        data(1) = GNM
        data(2) = &H0
        data(3) = &H0
        data(4) = SwitchNumber \ 256
        data(5) = SwitchNumber Mod 256
        Return AddCrc(data)
    End Function
    ''' <summary>
    ''' Function code 5, with Index as a two-byte address sent high byte first. The value sent is
    ''' 0xFF00 to switch on and 0x0000 to switch off.
    ''' </summary>
    Function SetSwitchState(ByVal Addr As Integer, ByVal Index As Integer, ByVal IsOn As Boolean) As Byte()
        '柜体开关设置

        Dim data(5) As Byte
        data(0) = Addr
        data(1) = &H5
        data(2) = Index \ 256
        data(3) = Index Mod 256
        If IsOn = True Then
            data(4) = &HFF
        Else
            data(4) = &H0
        End If
        data(5) = &H0
        Return AddCrc(data)

    End Function
    ''' <summary>
    ''' Result shared by every reply kind. DealData fills only the fields for the kind it decodes,
    ''' and the rest keep their defaults: U0 250, I0 5, Ubb and Ibb 1, and all three polarity flags
    ''' True.
    ''' </summary>
    Class ModuleValue
        Public DataType As CommandTYpe
        Public BtlIndex As Integer
        Public ParityIndex As Integer    '0：无校验；  1：奇校验   2：偶校验
        Public Sblx As String
        Public Addr As Integer
        Public U0 As Integer = 250
        Public I0 As Integer = 5
        Public Ubb As Integer = 1
        Public Ibb As Integer = 1
        ''' <summary>
        ''' Keys are measurement names and values are "value,unit,time" strings. DealData replaces
        ''' the whole dictionary rather than adding to it.
        ''' </summary>
        Public ValueHsh As Dictionary(Of String, String) = New Dictionary(Of String, String)          '参数值
        Public GatherTime As String
        Public Zxygzdn As Double '正向有功总电能
        Public CurDataUpdateCyc As Double '当前数据更新周期
        Public BgLightTime As Double    '背光时间
        Public Is_I_Positive_A As Boolean = True
        Public Is_I_Positive_B As Boolean = True
        Public Is_I_Positive_C As Boolean = True
        Public SwitchStateArr As Byte()     '0 分   1 合                         
        ''' <summary>
        ''' Holds the six energy totals from a 29-byte reply as formatted numbers without unit or
        ''' time, in the same order they enter ValueHsh.
        ''' </summary>
        Public DNArr As ArrayList = New ArrayList
    End Class
    ''' <summary>
    ''' Decodes one complete reply frame. U0, I0, Ubb and Ibb are used only to scale the 61- and
    ''' 29-byte replies.
    ''' </summary>
    Public Function DealData(ByVal Data As Byte(), ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        Dim dnArr As New ArrayList
        ' A failed check returns Nothing, so callers must test for it before reading any field.
        If JudgeCheck(Data) = False Then
            Return Nothing
        End If
        Dim mv As New ModuleValue
        ' A is 1.0 and is multiplied first so the byte arithmetic runs in Double. Without it,
        ' Data(3) * &H1000000 would overflow Integer for bytes above 127.
        Dim A As Double = 1
        ' An unmatched function code, a code-3 reply of any other length, or an unknown 0x10 start
        ' still returns a ModuleValue, with DataType left at 0, which is no enum member.
        Select Case Data(1)
            Case &H1    '柜体开出开关查询
                mv.DataType = CommandTYpe.ReadSwitchStateOut
                mv.SwitchStateArr = DealReadSwitch(Data, 1)
            Case &H2    '柜体开入开关查询
                mv.DataType = CommandTYpe.ReadSwitchStateIn
                mv.SwitchStateArr = DealReadSwitch(Data, 2)
            Case &H5
                mv.DataType = CommandTYpe.SetSwitchState
            Case &H3
                ' All four reads share code 3, so the length picks the kind: 17, 61, 29 and 15
                ' bytes match requests for 6, 28, 12 and 5 registers.
                Select Case Data.Length
                    Case 17
                        mv.DataType = CommandTYpe.SingleSearch
                        mv.Addr = Data(9)
                        ' The first byte is unpadded and the second is padded to two digits, so
                        ' bytes E0 and 81 give "E081". Any other pair gives the placeholder type
                        ' text.
                        Dim Str As String = Trim(Hex(Data(3)) & Microsoft.VisualBasic.Right("0" & Hex(Data(4)), 2))
                        Select Case Str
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
                        mv.U0 = A * Data(5) * 256 + Data(6)
                        ' The current base arrives in tenths: bytes 00 32 give 50, so I0 becomes
                        ' 5.
                        mv.I0 = (A * Data(7) * 256 + Data(8)) / 10
                        mv.Ubb = A * Data(11) * 256 + Data(12)
                        mv.Ibb = A * Data(13) * 256 + Data(14)
                    Case 61
                        mv.DataType = CommandTYpe.ReadBasicPara
                        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        Dim hsh As New Dictionary(Of String, String)
                        ' The scales come from the parameters, not from this reply. With U0 250,
                        ' Ubb 1 and raw bytes 27 10 (10000) at Data(3..4), A-phase voltage is
                        ' "250.000".
                        Dim UDv As Double = A * U0 * Ubb
                        Dim IDv As Double = A * I0 * Ibb
                        Dim PDv As Double = A * U0 * Ubb * I0 * Ibb
                        Dim Str As String = ""
                        Str = Microsoft.VisualBasic.Format(A * (A * Data(3) * 256 + Data(4)) * UDv / 10000, "#0.000")
                        Str = Str & ",V," & mv.GatherTime
                        hsh.Add("A相电压", Str)
                        Str = Microsoft.VisualBasic.Format(A * (A * Data(5) * 256 + Data(6)) * UDv / 10000, "#0.000")
                        Str = Str & ",V," & mv.GatherTime
                        hsh.Add("B相电压", Str)
                        Str = Microsoft.VisualBasic.Format(A * (A * Data(7) * 256 + Data(8)) * UDv / 10000, "#0.000")
                        Str = Str & ",V," & mv.GatherTime
                        hsh.Add("C相电压", Str)
                        Str = Microsoft.VisualBasic.Format(A * (A * Data(9) * 256 + Data(10)) * UDv / 10000, "#0.000")
                        Str = Str & ",V," & mv.GatherTime
                        hsh.Add("AB线电压", Str)
                        Str = Microsoft.VisualBasic.Format(A * (A * Data(11) * 256 + Data(12)) * UDv / 10000, "#0.000")
                        Str = Str & ",V," & mv.GatherTime
                        hsh.Add("BC线电压", Str)
                        Str = Microsoft.VisualBasic.Format(A * (A * Data(13) * 256 + Data(14)) * UDv / 10000, "#0.000")
                        Str = Str & ",V," & mv.GatherTime
                        hsh.Add("AC线电压", Str)
                        ' Currents use I0*Ibb instead: raw 5000 with I0 5 and Ibb 1 gives "2.500".
                        Str = Microsoft.VisualBasic.Format(A * (A * Data(15) * 256 + Data(16)) * IDv / 10000, "#0.000")
                        Str = Str & ",A," & mv.GatherTime
                        hsh.Add("A相电流", Str)
                        Str = Microsoft.VisualBasic.Format(A * (A * Data(17) * 256 + Data(18)) * IDv / 10000, "#0.000")
                        Str = Str & ",A," & mv.GatherTime
                        hsh.Add("B相电流", Str)
                        Str = Microsoft.VisualBasic.Format(A * (A * Data(19) * 256 + Data(20)) * IDv / 10000, "#0.000")
                        Str = Str & ",A," & mv.GatherTime
                        hsh.Add("C相电流", Str)
                        ' Totals run the two bytes through BM, multiply by 3 and by U0*Ubb*I0*Ibb,
                        ' then divide by 10000 and by 1000.
                        Str = Microsoft.VisualBasic.Format(A * BM(Data(21), Data(22)) * 3 * PDv / 10000 / 1000, "#0.000")
                        Str = Str & ",kW," & mv.GatherTime
                        hsh.Add("有功功率", Str)
                        Str = Microsoft.VisualBasic.Format(A * BM(Data(23), Data(24)) * 3 * PDv / 10000 / 1000, "#0.000")
                        Str = Str & ",kvar," & mv.GatherTime
                        hsh.Add("无功功率", Str)
                        ' Apparent total power combines its bytes as high*256+low rather than
                        ' through BM.
                        Str = Microsoft.VisualBasic.Format(A * (A * Data(25) * 256 + Data(26)) * 3 * PDv / 10000 / 1000, "#0.000")
                        Str = Str & ",kVA," & mv.GatherTime
                        hsh.Add("视在功率", Str)
                        Str = Microsoft.VisualBasic.Format(A * BM(Data(27), Data(28)) / 10000, "#0.000")
                        Str = Str & ",," & mv.GatherTime
                        hsh.Add("功率因数", Str)
                        ' Frequency arrives in hundredths: raw 5000 gives "50.00".
                        Str = Microsoft.VisualBasic.Format((A * Data(29) * 256 + Data(30)) / 100, "0.00")
                        Str = Str & ",Hz," & mv.GatherTime
                        hsh.Add("频率", Str)
                        ' Per-phase powers use the same scaling as the totals but without the
                        ' factor 3.
                        Str = Microsoft.VisualBasic.Format(A * BM(Data(31), Data(32)) * PDv / 10000 / 1000, "#0.000")
                        Str = Str & ",kW," & mv.GatherTime
                        hsh.Add("A相有功功率", Str)
                        Str = Microsoft.VisualBasic.Format(A * BM(Data(33), Data(34)) * PDv / 10000 / 1000, "#0.000")
                        Str = Str & ",kW," & mv.GatherTime
                        hsh.Add("B相有功功率", Str)
                        Str = Microsoft.VisualBasic.Format(A * BM(Data(35), Data(36)) * PDv / 10000 / 1000, "#0.000")
                        Str = Str & ",kW," & mv.GatherTime
                        hsh.Add("C相有功功率", Str)
                        Str = Microsoft.VisualBasic.Format(A * BM(Data(37), Data(38)) * PDv / 10000 / 1000, "#0.000")
                        Str = Str & ",kvar," & mv.GatherTime
                        hsh.Add("A相无功功率", Str)
                        Str = Microsoft.VisualBasic.Format(A * BM(Data(39), Data(40)) * PDv / 10000 / 1000, "#0.000")
                        Str = Str & ",kvar," & mv.GatherTime
                        hsh.Add("B相无功功率", Str)
                        Str = Microsoft.VisualBasic.Format(A * BM(Data(41), Data(42)) * PDv / 10000 / 1000, "#0.000")
                        Str = Str & ",kvar," & mv.GatherTime
                        hsh.Add("C相无功功率", Str)

                        Str = Microsoft.VisualBasic.Format(A * BM(Data(43), Data(44)) * PDv / 10000 / 1000, "#0.000")
                        Str = Str & ",kVA," & mv.GatherTime
                        hsh.Add("A相视在功率", Str)
                        Str = Microsoft.VisualBasic.Format(A * BM(Data(45), Data(46)) * PDv / 10000 / 1000, "#0.000")
                        Str = Str & ",kVA," & mv.GatherTime
                        hsh.Add("B相视在功率", Str)
                        Str = Microsoft.VisualBasic.Format(A * BM(Data(47), Data(48)) * PDv / 10000 / 1000, "#0.000")
                        Str = Str & ",kVA," & mv.GatherTime
                        hsh.Add("C相视在功率", Str)

                        Str = Microsoft.VisualBasic.Format(A * BM(Data(49), Data(50)) / 10000, "#0.000")
                        Str = Str & ",," & mv.GatherTime
                        hsh.Add("A相功率因数", Str)
                        Str = Microsoft.VisualBasic.Format(A * BM(Data(51), Data(52)) / 10000, "#0.000")
                        Str = Str & ",," & mv.GatherTime
                        hsh.Add("B相功率因数", Str)
                        Str = Microsoft.VisualBasic.Format(A * BM(Data(53), Data(54)) / 10000, "#0.000")
                        Str = Str & ",," & mv.GatherTime
                        hsh.Add("C相功率因数", Str)

                        ' Unbalance is raw/10000 shown as a percentage: raw 150 gives "1.5000".
                        Str = Microsoft.VisualBasic.Format(A * (A * Data(55) * 256 + Data(56)) / 10000 * 100, "#0.0000")
                        Str = Str & ",%," & mv.GatherTime
                        hsh.Add("电压不平衡度", Str)
                        Str = Microsoft.VisualBasic.Format(A * (A * Data(57) * 256 + Data(58)) / 10000 * 100, "#0.0000")
                        Str = Str & ",%," & mv.GatherTime
                        hsh.Add("电流不平衡度", Str)
                        mv.ValueHsh = hsh
                    Case 29
                        mv.DataType = CommandTYpe.ReadElecPara
                        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        Dim hsh As New Dictionary(Of String, String)
                        Dim DV As Double = 0
                        Dim Str As String = ""
                        ' Four bytes combine high byte first into one value: bytes 00 01 00 00
                        ' give 65536.
                        DV = A * Data(3) * &H1000000 + A * Data(4) * 65536
                        DV = DV + A * Data(5) * 256 + A * Data(6)
                        ' Scaled by U0 and I0 only; Ubb and Ibb are not used here. Raw 10800000
                        ' with U0 250 and I0 5 gives "1250.0000".
                        DV = A * DV * U0 * I0 / 10800000
                        Str = Microsoft.VisualBasic.Format(DV, "0.0000")
                        ' DNArr receives the number before the unit and time are appended.
                        dnArr.Add(Str)
                        Str = Str & ",kWh," & mv.GatherTime
                        hsh.Add("正向有功总电能", Str)
                        DV = A * Data(7) * &H1000000 + A * Data(8) * 65536
                        DV = DV + A * Data(9) * 256 + A * Data(10)
                        DV = A * DV * U0 * I0 / 10800000
                        Str = Microsoft.VisualBasic.Format(DV, "0.0000")
                        dnArr.Add(Str)
                        Str = Str & ",kWh," & mv.GatherTime
                        hsh.Add("反向有功总电能", Str)
                        DV = A * Data(11) * &H1000000 + A * Data(12) * 65536
                        DV = DV + A * Data(13) * 256 + A * Data(14)
                        DV = A * DV * U0 * I0 / 10800000
                        Str = Microsoft.VisualBasic.Format(DV, "0.0000")
                        dnArr.Add(Str)
                        Str = Str & ",kvarh," & mv.GatherTime
                        hsh.Add("正向无功总电能", Str)
                        DV = A * Data(15) * &H1000000 + A * Data(16) * 65536
                        DV = DV + A * Data(17) * 256 + A * Data(18)
                        DV = A * DV * U0 * I0 / 10800000
                        Str = Microsoft.VisualBasic.Format(DV, "0.0000")
                        dnArr.Add(Str)
                        Str = Str & ",kvarh," & mv.GatherTime
                        hsh.Add("反向无功总电能", Str)
                        DV = A * Data(19) * &H1000000 + A * Data(20) * 65536
                        DV = DV + A * Data(21) * 256 + A * Data(22)
                        DV = A * DV * U0 * I0 / 10800000
                        Str = Microsoft.VisualBasic.Format(DV, "0.0000")
                        dnArr.Add(Str)
                        Str = Str & ",kWh," & mv.GatherTime
                        hsh.Add("总有功电度", Str)
                        DV = A * Data(23) * &H1000000 + A * Data(24) * 65536
                        DV = DV + A * Data(25) * 256 + A * Data(26)
                        DV = A * DV * U0 * I0 / 10800000
                        Str = Microsoft.VisualBasic.Format(DV, "0.0000")
                        dnArr.Add(Str)
                        Str = Str & ",kvarh," & mv.GatherTime
                        hsh.Add("总无功电度", Str)
                        mv.ValueHsh = hsh
                        mv.DNArr = dnArr
                    Case 15
                        mv.DataType = CommandTYpe.ReadModelBasicPara
                        ' The device address, as SetModelBasicPara writes it to data(7).
                        mv.Addr = Data(3)
                        ' Takes the last eight characters of Bin for Data(4). The first two choose
                        ' ParityIndex and the last four choose BtlIndex, reversing the packing in
                        ' SetModelBasicPara. A pattern with no match leaves the field at 0.
                        Dim T1 As String = Microsoft.VisualBasic.Right(Bin(Data(4), ""), 8)
                        Dim T As String = Microsoft.VisualBasic.Left(T1, 2)
                        Select Case T
                            Case "00"
                                mv.ParityIndex = 0
                            Case "01"
                                mv.ParityIndex = 1
                            Case "10"
                                mv.ParityIndex = 2
                            Case "11"
                                mv.ParityIndex = 3
                        End Select
                        Dim L As String = Microsoft.VisualBasic.Right(T1, 4)
                        Select Case L
                            Case "0011"
                                mv.BtlIndex = 0
                            Case "0100"
                                mv.BtlIndex = 1
                            Case "0101"
                                mv.BtlIndex = 2
                            Case "0110"
                                mv.BtlIndex = 3
                            Case "0111"
                                mv.BtlIndex = 4
                        End Select
                        mv.Ubb = A * Data(5) * 256 + Data(6)
                        mv.Ibb = A * Data(7) * 256 + Data(8)
                        ' Reverses the divide-by-ten in SetModelBasicPara.
                        mv.CurDataUpdateCyc = Data(9) * 10
                        ' Only the low hex digit of Data(10) is used, passed through ZHuanHuan.
                        ' Characters 4, 3 and 2 are read as A, B and C, the order
                        ' SetModelBasicPara builds them in.
                        Dim T2 As String = Microsoft.VisualBasic.Right("0" & Hex(Data(10)), 1)
                        T2 = ZHuanHuan(T2)
                        If Mid(T2, 4, 1) = "0" Then
                            mv.Is_I_Positive_A = True
                        Else
                            mv.Is_I_Positive_A = False
                        End If
                        If Mid(T2, 3, 1) = "0" Then
                            mv.Is_I_Positive_B = True
                        Else
                            mv.Is_I_Positive_B = False
                        End If
                        If Mid(T2, 2, 1) = "0" Then
                            mv.Is_I_Positive_C = True
                        Else
                            mv.Is_I_Positive_C = False
                        End If
                        mv.BgLightTime = Data(11)
                End Select
            Case &H10   '设置类
                ' The echoed start register as four hex digits: bytes 00 0C give "000C".
                Dim Str As String = Microsoft.VisualBasic.Right("00" & Hex(Data(2)), 2) & Microsoft.VisualBasic.Right("00" & Hex(Data(3)), 2)
                Select Case Str
                    Case "0003"
                        mv.DataType = CommandTYpe.SetModelBasicPara
                    Case "000C", "000E", "0010", "0012"
                        '清零电能
                        mv.DataType = CommandTYpe.ClarElec
                End Select
        End Select
        Return mv
    End Function
    Private Function DealReadSwitch(ByVal Data As Byte(), ByVal gnm As Integer) As Byte()
        '柜体开入开出开关状态查询
        Dim Index As Integer
        ' gnm 1 yields 2 states and gnm 2 yields 4. Any other value leaves Index at 0 and returns
        ' an empty array.
        If gnm = 1 Then
            Index = 2
        ElseIf gnm = 2 Then
            Index = 4
        End If
        Dim R2 As String = ""
        Dim R66 As String = ""
        Dim IE As Integer
        Dim ByteArr(Index - 1) As Byte

        Dim T1 As Long = UBound(Data) + 1
        ' Data(3) as two hex digits. Each digit goes through ZHuanHuan and the two results are
        ' joined.
        R2 = Microsoft.VisualBasic.Right("0" & Hex(Data(3)), 2)
        R66 = ZHuanHuan(Microsoft.VisualBasic.Left(R2, 1)) & ZHuanHuan(Microsoft.VisualBasic.Right(R2, 1))
        T1 = Microsoft.VisualBasic.Len(R66)
        ' Reads from the end: element 0 is the last character of R66, element 1 the one before it,
        ' and each state is Val of one character.
        For IE = 0 To Index - 1
            ByteArr(IE) = Val(Mid(R66, T1 - IE, 1))
        Next
        DealReadSwitch = ByteArr
        Return DealReadSwitch

    End Function
End Class
