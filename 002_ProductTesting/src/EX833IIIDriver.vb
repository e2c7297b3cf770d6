''' <summary>
''' Builds request frames for an EX8-33 series meter and decodes the meter's replies into a
''' ModuleValue. The layout is Modbus RTU: function 3 reads registers and function 16 writes them.
''' Each builder fills address, function code, start register and count (plus data for writes), then
''' hands the array to LocalData.AddCrc. DealData takes a reply that LocalData.JudgeCheck accepts
''' and picks the matching request by function code and then by reply length or echoed start
''' register. Reads of measurements need the ratings from a single search (U0, I0, Ubb, Ibb) to be
''' passed back in.
''' </summary>
Public Class EX833IIIDriver
    ''' <summary>
    ''' Members start at 1, so a ModuleValue whose DataType DealData never set holds 0, which
    ''' matches no member.
    ''' </summary>
    Public Enum CommandTYpe
        SingleSearch = 1
        ReadBasicPara = 2
        ReadElecPara = 3
        ReadModelBasicPara = 4
        SetModelBasicPara = 5
        ClarElec = 6
    End Enum
    ''' <summary>
    ''' Reads 6 registers from register 0. The reply carries 12 data bytes, so it is 3 + 12 + 2 = 17
    ''' bytes long, which DealData recognises as a single search.
    ''' </summary>
    Public Function SingleSearch(ByVal Addr As Integer) As Byte()
        Dim SendByte(5) As Byte
        SendByte(0) = Addr
        SendByte(1) = 3
        SendByte(2) = 0
        SendByte(3) = 0
        SendByte(4) = 0
        SendByte(5) = 6

        Return LocalData.AddCrc(SendByte)
    End Function
    ''' <summary>
    ''' Reads 28 registers from register 64 (0x40). That gives 56 data bytes and a 61-byte reply,
    ''' which is the length DealData treats as the basic measurement block.
    ''' </summary>
    Public Function ReadBasicPara(ByVal Addr As Integer) As Byte()
        Dim sendbyte(5) As Byte
        sendbyte(0) = Addr
        sendbyte(1) = 3
        sendbyte(2) = 0
        sendbyte(3) = 64
        sendbyte(4) = 0
        sendbyte(5) = 28

        Return LocalData.AddCrc(sendbyte)
    End Function
    ''' <summary>
    ''' Reads 12 registers from register 12, which holds six 32-bit energy counters. The 24 data
    ''' bytes make a 29-byte reply.
    ''' </summary>
    Public Function ReadElecPara(ByVal Addr As Integer) As Byte()
        Dim sendbyte(5) As Byte
        sendbyte(0) = Addr
        sendbyte(1) = 3
        sendbyte(2) = 0
        sendbyte(3) = 12
        sendbyte(4) = 0
        sendbyte(5) = 12

        Return LocalData.AddCrc(sendbyte)
    End Function
    ''' <summary>
    ''' Reads 5 registers from register 3. The 10 data bytes make a 15-byte reply, decoded by the
    ''' length-15 branch of DealData.
    ''' </summary>
    Public Function ReadModelBasicPara(ByVal Addr As Integer) As Byte()
        Dim sendbyte(5) As Byte
        sendbyte(0) = Addr
        sendbyte(1) = 3
        sendbyte(2) = 0
        sendbyte(3) = 3
        sendbyte(4) = 0
        sendbyte(5) = 5

        Return LocalData.AddCrc(sendbyte)
    End Function
    ''' <summary>
    ''' Writes the same 5 registers that ReadModelBasicPara reads, with function 16 and a byte count
    ''' of 10. Bytes 7 to 16 are laid out exactly as DealData's length-15 branch reads Data(3) to
    ''' Data(12), so a value read back can be written unchanged.
    ''' </summary>
    Public Function SetModelBasicPara(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim SendByte(16) As Byte
        SendByte(0) = Addr
        SendByte(1) = 16
        SendByte(2) = 0
        SendByte(3) = 3
        SendByte(4) = 0
        SendByte(5) = 5
        ' Byte count of the payload: 5 registers times 2 bytes, covering SendByte(7) to
        ' SendByte(16).
        SendByte(6) = 10
        SendByte(7) = Val(mv.Addr)
        Dim sValue As String = ""
        ' The high nibble carries the parity index in its top two bits followed by two zero bits.
        ' For example, ParityIndex 2 gives "10" & "00".
        sValue = Right(LocalData.Bin(mv.ParityIndex, ""), 2) & "00" '校验
        sValue = LocalData.BCDToHex(sValue)
        ' The low nibble is BtlIndex + 3. That is why DealData maps the patterns 0011 to 0111 back
        ' to BtlIndex 0 to 4; for example, BtlIndex 2 is written as 5 ("0101").
        sValue = sValue & Trim(Str(mv.BtlIndex + 3)) '波特率二进制，转hex，电压取值是从565v开始计数的第几档第几档最大值是5 
        ' The two hex digits are parsed as one byte. The trailing "&" makes the literal a Long
        ' before it is stored into the Byte.
        SendByte(8) = Val("&H" & sValue & "&")
        ' Ubb and Ibb are split high byte first. For example, 300 becomes 1 and 44, and DealData
        ' rebuilds it as 1*256+44.
        SendByte(9) = Val(mv.Ubb) \ 256
        SendByte(10) = Val(mv.Ubb) Mod 256
        SendByte(11) = Val(mv.Ibb) \ 256
        SendByte(12) = Val(mv.Ibb) Mod 256
        ' The device keeps the update cycle in units of 10, truncated by Int. For example, 55 is
        ' written as 5 and reads back as 50.
        SendByte(13) = Int(Val(mv.CurDataUpdateCyc) / 10)
        sValue = ""
        ' The sign string grows leftwards: A ends up as the last character, B is placed before it,
        ' C before that, and a leading "0" fills the nibble. With only A negative the result is
        ' "0001".
        If mv.Is_I_Positive_A Then
            sValue = sValue & "0" '正为0，负位1
        Else
            sValue = sValue & "1"
        End If
        If mv.Is_I_Positive_B Then
            sValue = "0" & sValue '正为0，负位1
        Else
            sValue = "1" & sValue
        End If
        If mv.Is_I_Positive_C Then
            sValue = "0" & sValue '正为0，负位1
        Else
            sValue = "1" & sValue
        End If
        sValue = "0" & sValue
        sValue = LocalData.BCDToHex(sValue)
        ' Phase signs occupy the low nibble only. DealData likewise looks only at the last hex
        ' digit of this byte.
        SendByte(14) = Val("&H" & sValue & "&")
        SendByte(15) = Val(mv.BgLightTime)
        ' The second byte of the last register is always written as zero.
        SendByte(16) = 0
        Return LocalData.AddCrc(SendByte)
    End Function
    ''' <summary>
    ''' Clears energy counters by writing zeros. Index 0 to 3 selects one 32-bit counter at register
    ''' 12 + 2*Index, i.e. 2 registers and 4 zero bytes. Index 4 zeroes 8 registers (registers 12 to
    ''' 19) in one 23-byte frame.
    ''' </summary>
    Public Function ClarElec(ByVal Addr As Integer, ByVal Index As Integer) As Byte()
        Dim j As Integer
        ' Hex is not padded to four digits here. For Index 0 this gives "0000C", and for Index 3
        ' (register 18) it gives "00012". Only the first two and last two characters are used, so
        ' the high byte comes out as 00 and the low byte as 0C or 12.
        Dim dh As String = "00" & Right("00" & Hex(12 + Index * 2), 4) '电能开始地址
        Dim SendByte(10) As Byte
        SendByte(0) = Addr
        SendByte(1) = 16
        If Index = 4 Then
            ' Grows the frame to 7 header bytes plus 16 data bytes, keeping the address and
            ' function code already set.
            ReDim Preserve SendByte(22)
            SendByte(2) = 0
            SendByte(3) = 12
            SendByte(4) = 0
            SendByte(5) = 8
            SendByte(6) = 16
            For j = 0 To 15
                SendByte(7 + j) = 0
            Next
        Else
            SendByte(2) = CByte("&H" & Left(dh, 2))
            SendByte(3) = CByte("&H" & Right(dh, 2)) '寄存器地址
            SendByte(4) = 0
            SendByte(5) = 2
            SendByte(6) = 4
            For j = 0 To 3
                SendByte(7 + j) = 0
            Next
        End If
        Return LocalData.AddCrc(SendByte)
    End Function
    ''' <summary>
    ''' Returns Nothing when LocalData.JudgeCheck rejects the frame. Otherwise it returns a new
    ''' ModuleValue whose DataType tells the caller which fields were filled. Replies with another
    ''' function code, or with an unlisted length or start register, come back with DataType left at
    ''' 0. U0, I0, Ubb and Ibb are the ratings from an earlier single search; measurement and energy
    ''' values are scaled by them.
    ''' </summary>
    Public Function DealData(ByVal Data() As Byte, ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        Dim DNarr As New ArrayList
        If LocalData.JudgeCheck(Data) Then '判断校验位
            DealData = New ModuleValue
            ' aa stays 1, so every multiplication by aa below leaves the value unchanged.
            Dim aa As Double = 1 '电压切换系数
            Select Case Data(1) '命令码
                Case 3
                    ' All reads use function 3, so the reply length is what tells the four read
                    ' requests apart.
                    Select Case Data.Length
                        Case 17 '单搜
                            DealData.DataType = CommandTYpe.SingleSearch
                            ' Data bytes start at index 3, so Data(9) is the seventh data byte.
                            DealData.Addr = Data(9)
                            ' Only the second byte is zero-padded. For example, 0xE0, 0x81 gives
                            ' "E081", which maps to the type-I name; any other code gives the
                            ' "*******" placeholder.
                            Dim sblx As String = Trim(Hex(Data(3)) & Right("0" & Hex(Data(4)), 2))
                            Select Case sblx
                                Case "E081"
                                    DealData.Sblx = "EX8-33-I型"
                                Case "E082"
                                    DealData.Sblx = "EX8-33-II型"
                                Case "E083"
                                    DealData.Sblx = "EX8-33-III型"
                                Case "E084"
                                    DealData.Sblx = "EX8-33-IV型"
                                Case Else
                                    DealData.Sblx = "*******"
                            End Select
                            DealData.U0 = aa * Data(5) * 256 + Data(6)
                            ' The rated current comes in tenths. A raw 50 gives 5, and the
                            ' quotient is rounded when stored in the Integer field.
                            DealData.I0 = (aa * Data(7) * 256 + Data(8)) / 10
                            DealData.Ubb = aa * Data(11) * 256 + Data(12)
                            DealData.Ibb = aa * Data(13) * 256 + Data(14)
                        ' The 56 data bytes run from Data(3) to Data(58) as 28 big-endian
                        ' registers, taken in a fixed order. Each value is stored as
                        ' "number,unit,time", and all of them share one GatherTime.
                        Case 61 '基本读
                            DealData.DataType = CommandTYpe.ReadBasicPara
                            DealData.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                            Dim hsh As New Dictionary(Of String, String) '将读到的值放入这个hh中
                            Dim sj As Double = 0
                            sj = aa * U0 * Ubb '****电压系数
                            Dim lb As Double = aa * I0 * Ibb '电流系数
                            ' Voltages scale by U0*Ubb, currents by I0*Ibb, and powers by their
                            ' product. A raw value appears to be a fraction of rated value times
                            ' 10000: with U0 250 and Ubb 1, a raw 10000 gives 250.000 V.
                            Dim ll As Double = aa * U0 * Ubb * I0 * Ibb '****电流和电压变比系数
                            Dim zfzx As String = ""
                            '电压 0.001v
                            zfzx = Format(aa * (aa * Data(3) * 256 + Data(4)) * sj / 10000, "#0.000")
                            zfzx = zfzx & ",V," & DealData.GatherTime
                            hsh.Add("A相电压", zfzx)
                            zfzx = Format(aa * (aa * Data(5) * 256 + Data(6)) * sj / 10000, "#0.000")
                            zfzx = zfzx & ",V," & DealData.GatherTime
                            hsh.Add("B相电压", zfzx)
                            zfzx = Format(aa * (aa * Data(7) * 256 + Data(8)) * sj / 10000, "#0.000")
                            zfzx = zfzx & ",V," & DealData.GatherTime
                            hsh.Add("C相电压", zfzx)
                            zfzx = Format(aa * (aa * Data(9) * 256 + Data(10)) * sj / 10000, "#0.000")
                            zfzx = zfzx & ",V," & DealData.GatherTime
                            hsh.Add("AB线电压", zfzx)
                            zfzx = Format(aa * (aa * Data(11) * 256 + Data(12)) * sj / 10000, "#0.000")
                            zfzx = zfzx & ",V," & DealData.GatherTime
                            hsh.Add("BC线电压", zfzx)
                            zfzx = Format(aa * (aa * Data(13) * 256 + Data(14)) * sj / 10000, "#0.000")
                            zfzx = zfzx & ",V," & DealData.GatherTime
                            hsh.Add("AC线电压", zfzx)
                            '电流 0.001A
                            zfzx = Format(aa * (aa * Data(15) * 256 + Data(16)) * lb / 10000, "#0.000")
                            zfzx = zfzx & ",A," & DealData.GatherTime
                            hsh.Add("A相电流", zfzx)
                            zfzx = Format(aa * (aa * Data(17) * 256 + Data(18)) * lb / 10000, "#0.000")
                            zfzx = zfzx & ",A," & DealData.GatherTime
                            hsh.Add("B相电流", zfzx)
                            zfzx = Format(aa * (aa * Data(19) * 256 + Data(20)) * lb / 10000, "#0.000")
                            zfzx = zfzx & ",A," & DealData.GatherTime
                            hsh.Add("C相电流", zfzx)

                            '三项功率  0.000001 kW kvar kVA
                            zfzx = Format(aa * LocalData.BM(Data(21), Data(22)) * 3 * ll / 10000 / 1000, "#0.000")
                            ' Total powers are three times the per-phase scale, divided down to
                            ' kilo-units. With U0 250, I0 5 and both ratios 1, a raw 10000 gives
                            ' 10000*3*1250/10000/1000 = 3.750 kW.
                            zfzx = zfzx & ",kW," & DealData.GatherTime
                            hsh.Add("有功功率", zfzx)
                            zfzx = Format(aa * LocalData.BM(Data(23), Data(24)) * 3 * ll / 10000 / 1000, "#0.000")
                            zfzx = zfzx & ",kvar," & DealData.GatherTime
                            hsh.Add("无功功率", zfzx)
                            ' Total apparent power is built as an unsigned 16-bit value directly,
                            ' not through LocalData.BM like the active and reactive powers.
                            zfzx = Format(aa * (aa * Data(25) * 256 + Data(26)) * 3 * ll / 10000 / 1000, "#0.000")
                            zfzx = zfzx & ",kVA," & DealData.GatherTime
                            hsh.Add("视在功率", zfzx)

                            '功率因数及频率 0.0001
                            zfzx = Format(aa * LocalData.BM(Data(27), Data(28)) / 10000, "#0.000")
                            ' Power factor has no unit, so the string holds two commas in a row.
                            zfzx = zfzx & ",," & DealData.GatherTime
                            hsh.Add("功率因数", zfzx)
                            ' Frequency is in hundredths and uses no rating. A raw 5000 gives
                            ' 50.00 Hz.
                            zfzx = Format((aa * Data(29) * 256 + Data(30)) / 100, "0.00")
                            zfzx = zfzx & ",Hz," & DealData.GatherTime
                            hsh.Add("频率", zfzx)

                            ' Per-phase powers use the same scale as the totals but without the
                            ' factor 3.
                            zfzx = Format(aa * LocalData.BM(Data(31), Data(32)) * ll / 10000 / 1000, "#0.000")
                            zfzx = zfzx & ",kW," & DealData.GatherTime
                            hsh.Add("A相有功功率", zfzx)
                            zfzx = Format(aa * LocalData.BM(Data(33), Data(34)) * ll / 10000 / 1000, "#0.000")
                            zfzx = zfzx & ",kW," & DealData.GatherTime
                            hsh.Add("B相有功功率", zfzx)
                            zfzx = Format(aa * LocalData.BM(Data(35), Data(36)) * ll / 10000 / 1000, "#0.000")
                            zfzx = zfzx & ",kW," & DealData.GatherTime
                            hsh.Add("C相有功功率", zfzx)


                            zfzx = Format(aa * LocalData.BM(Data(37), Data(38)) * ll / 10000 / 1000, "#0.000")
                            zfzx = zfzx & ",kvar," & DealData.GatherTime
                            hsh.Add("A相无功功率", zfzx)
                            zfzx = Format(aa * LocalData.BM(Data(39), Data(40)) * ll / 10000 / 1000, "#0.000")
                            zfzx = zfzx & ",kvar," & DealData.GatherTime
                            hsh.Add("B相无功功率", zfzx)
                            zfzx = Format(aa * LocalData.BM(Data(41), Data(42)) * ll / 10000 / 1000, "#0.000")
                            zfzx = zfzx & ",kvar," & DealData.GatherTime
                            hsh.Add("C相无功功率", zfzx)

                            zfzx = Format(aa * LocalData.BM(Data(43), Data(44)) * ll / 10000 / 1000, "#0.000")
                            zfzx = zfzx & ",kVA," & DealData.GatherTime
                            hsh.Add("A相视在功率", zfzx)
                            zfzx = Format(aa * LocalData.BM(Data(45), Data(46)) * ll / 10000 / 1000, "#0.000")
                            zfzx = zfzx & ",kVA," & DealData.GatherTime
                            hsh.Add("B相视在功率", zfzx)
                            zfzx = Format(aa * LocalData.BM(Data(47), Data(48)) * ll / 10000 / 1000, "#0.000")
                            zfzx = zfzx & ",kVA," & DealData.GatherTime
                            hsh.Add("C相视在功率", zfzx)

                            '功率因数 0.0001

                            zfzx = Format(aa * LocalData.BM(Data(49), Data(50)) / 10000, "#0.000")
                            zfzx = zfzx & ",," & DealData.GatherTime
                            hsh.Add("A相功率因数", zfzx)
                            zfzx = Format(aa * LocalData.BM(Data(51), Data(52)) / 10000, "#0.000")
                            zfzx = zfzx & ",," & DealData.GatherTime
                            hsh.Add("B相功率因数", zfzx)
                            zfzx = Format(aa * LocalData.BM(Data(53), Data(54)) / 10000, "#0.000")
                            zfzx = zfzx & ",," & DealData.GatherTime
                            hsh.Add("C相功率因数", zfzx)

                            '不平衡度 0.0001%

                            zfzx = Format(aa * (aa * Data(55) * 256 + Data(56)) / 10000 * 100, "#0.0000")
                            ' Unbalance is in ten-thousandths converted to percent. A raw 250
                            ' gives 2.5000 %.
                            zfzx = zfzx & ",%," & DealData.GatherTime
                            hsh.Add("电压不平衡度", zfzx)
                            zfzx = Format(aa * (aa * Data(57) * 256 + Data(58)) / 10000 * 100, "#0.0000")
                            zfzx = zfzx & ",%," & DealData.GatherTime
                            hsh.Add("电流不平衡度", zfzx)

                            ' A new dictionary is built on every call, so Add never meets a
                            ' duplicate key.
                            DealData.ValueHsh = hsh
                        ' Six 32-bit big-endian counters fill Data(3) to Data(26).
                        Case 29 '电度

                            DealData.DataType = CommandTYpe.ReadElecPara '电度
                            DealData.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            Dim hsh As New Dictionary(Of String, String)
                            Dim dk As Double = 0
                            Dim dk_str As String = ""

                            ' Each counter is rebuilt from 4 bytes: b0*16777216 + b1*65536 +
                            ' b2*256 + b3.
                            dk = aa * Data(3) * 16777216 + aa * Data(4) * 65536 '正向有功总电能
                            dk = dk + aa * Data(5) * 256 + aa * Data(6)
                            ' Only U0 and I0 scale energy here; the ratios Ubb and Ibb are not
                            ' applied. With U0 250 and I0 5, a raw 43200 gives 43200*1250/10800000
                            ' = 5.0000 kWh.
                            dk = aa * dk * U0 * I0 / 10800000
                            dk_str = Format(dk, "0.0000")
                            ' DNarr gets the bare formatted numbers in counter order, while the
                            ' dictionary gets the same numbers with unit and time appended.
                            DNarr.Add(dk_str)
                            dk_str = dk_str & ",kWh," & DealData.GatherTime
                            hsh.Add("正向有功总电能", dk_str)
                            dk = aa * Data(7) * 16777216 + aa * Data(8) * 65536 '反向有功总电能
                            dk = dk + aa * Data(9) * 256 + aa * Data(10)
                            dk = aa * dk * U0 * I0 / 10800000
                            dk_str = Format(dk, "0.0000")
                            DNarr.Add(dk_str)
                            dk_str = dk_str & ",kWh," & DealData.GatherTime
                            hsh.Add("反向有功总电能", dk_str)


                            dk = aa * Data(11) * 16777216 + aa * Data(12) * 65536 '正向无功总电能
                            dk = dk + aa * Data(13) * 256 + aa * Data(14)
                            dk = aa * dk * U0 * I0 / 10800000
                            dk_str = Format(dk, "0.0000")
                            DNarr.Add(dk_str)
                            dk_str = dk_str & ",kvarh," & DealData.GatherTime
                            hsh.Add("正向无功总电能", dk_str)
                            dk = aa * Data(15) * 16777216 + aa * Data(16) * 65536 '反向无功总电能
                            dk = dk + aa * Data(17) * 256 + aa * Data(18)
                            dk = aa * dk * U0 * I0 / 10800000
                            dk_str = Format(dk, "0.0000")
                            DNarr.Add(dk_str)
                            dk_str = dk_str & ",kvarh," & DealData.GatherTime
                            hsh.Add("反向无功总电能", dk_str)

                            dk = aa * Data(19) * 16777216 + aa * Data(20) * 65536 '一象限无功电能
                            dk = dk + aa * Data(21) * 256 + aa * Data(22)
                            dk = aa * dk * U0 * I0 / 10800000
                            dk_str = Format(dk, "0.0000")
                            DNarr.Add(dk_str)
                            dk_str = dk_str & ",kWh," & DealData.GatherTime
                            hsh.Add("总有功电度", dk_str)

                            dk = aa * Data(23) * 16777216 + aa * Data(24) * 65536 ' 二象限无功电能
                            dk = dk + aa * Data(25) * 256 + aa * Data(26)
                            dk = aa * dk * U0 * I0 / 10800000
                            dk_str = Format(dk, "0.0000")
                            DNarr.Add(dk_str)
                            dk_str = dk_str & ",kvarh," & DealData.GatherTime
                            hsh.Add("总无功电度", dk_str)
                            DealData.ValueHsh = hsh
                            ' Both collections are attached only in this branch.
                            DealData.DNarr = DNarr

                        Case 15
                            ' The 10 data bytes mirror SetModelBasicPara bytes 7 to 16.
                            DealData.DataType = CommandTYpe.ReadModelBasicPara  '读取控制器基本参数
                            DealData.Addr = Data(3)
                            '判断校验及波特率
                            Dim parity As String = Microsoft.VisualBasic.Right(LocalData.Bin(Data(4), ""), 8)
                            Dim str As String = Microsoft.VisualBasic.Left(parity, 2)
                            Select Case str
                                Case "00"
                                    DealData.ParityIndex = 0
                                Case "01"
                                    DealData.ParityIndex = 1
                                Case "10"
                                    DealData.ParityIndex = 2
                                Case "11"
                                    DealData.ParityIndex = 3
                            End Select
                            ' Only 0011 to 0111 are recognised, as the inverse of the "+3" in
                            ' SetModelBasicPara. Any other pattern leaves BtlIndex at its default
                            ' 0.
                            str = Microsoft.VisualBasic.Right(parity, 4)
                            Select Case str
                                Case "0011"
                                    DealData.BtlIndex = 0
                                Case "0100"
                                    DealData.BtlIndex = 1
                                Case "0101"
                                    DealData.BtlIndex = 2
                                Case "0110"
                                    DealData.BtlIndex = 3
                                Case "0111"
                                    DealData.BtlIndex = 4
                            End Select
                            DealData.Ubb = aa * Data(5) * 256 + Data(6)
                            DealData.Ibb = aa * Data(7) * 256 + Data(8)
                            ' Undoes the divide-by-10 done when writing the update cycle.
                            DealData.CurDataUpdateCyc = Data(9) * 10
                            Dim zz As String = Hex(Data(10)) '电流正负和背光时长
                            zz = "0" & zz
                            ' Keeps only the last hex digit of Data(10), so the high nibble of
                            ' that byte plays no part in the sign flags.
                            zz = Microsoft.VisualBasic.Right(zz, 1)

                            str = LocalData.ZHuanHuan(zz)

                            ' Character positions follow SetModelBasicPara's layout "0CBA":
                            ' position 4 is A, 3 is B and 2 is C. A "0" means positive.
                            If Mid(str, 4, 1) = "0" Then
                                DealData.Is_I_Positive_A = True '正为0，负位1
                            Else
                                DealData.Is_I_Positive_A = False
                            End If

                            If Mid(str, 3, 1) = "0" Then
                                DealData.Is_I_Positive_B = True '正为0，负位1
                            Else
                                DealData.Is_I_Positive_B = False
                            End If
                            If Mid(str, 2, 1) = "0" Then
                                DealData.Is_I_Positive_C = True '正为0，负位1
                            Else
                                DealData.Is_I_Positive_C = False
                            End If

                            ' Backlight time is the whole of Data(11); Data(12) is not read.
                            DealData.BgLightTime = Data(11)

                    End Select
                ' A write reply echoes the start register in Data(2) and Data(3). That register
                ' distinguishes a parameter write (register 3) from a counter clear.
                Case 16
                    Dim hex1 As String = Microsoft.VisualBasic.Right("00" & Hex(Data(2)), 2) & Microsoft.VisualBasic.Right("00" & Hex(Data(3)), 2)
                    Select Case hex1

                        Case "0003"
                            DealData.DataType = CommandTYpe.SetModelBasicPara
                        ' These are the start registers ClarElec uses for Index 0 to 3. Index 4
                        ' also starts at 000C, so a clear-all reply lands here too.
                        Case "000C", "000E", "0010", "0012"
                            DealData.DataType = CommandTYpe.ClarElec
                    End Select

            End Select

            Return DealData
        Else
            Return Nothing
        End If

    End Function
    ''' <summary>
    ''' Holds the result of one decoded reply. Only the fields belonging to its DataType are filled;
    ''' the rest keep the defaults below.
    ''' </summary>
    Public Class ModuleValue
        Public DataType As CommandTYpe
        Public BtlIndex As Integer
        Public ParityIndex As Integer
        Public Sblx As String
        Public Addr As Integer
        ''' <summary>
        ''' These defaults stand in until a single search supplies the rating.
        ''' </summary>
        Public U0 As Integer = 250 '由于这个设备读不到，所以默认为250V
        Public I0 As Integer = 5 '由于这个设备读不到，所以默认为5A
        ''' <summary>
        ''' A ratio of 1 leaves scaled values unchanged when no search result is available.
        ''' </summary>
        Public Ubb As Integer = 1
        Public Ibb As Integer = 1
        ''' <summary>
        ''' Keys are the measurement names and values are "number,unit,time" strings, as filled by
        ''' DealData.
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String)
        Public GatherTime As String
        Public Zxygzdn As Double
        Public CurDataUpdateCyc As Double
        Public BgLightTime As Double
        ''' <summary>
        ''' True means positive. This matches the "0" bit in the sign nibble.
        ''' </summary>
        Public Is_I_Positive_A As Boolean = True
        Public Is_I_Positive_B As Boolean = True
        Public Is_I_Positive_C As Boolean = True
        ''' <summary>
        ''' Filled only for energy replies, with the six counter values as plain number strings.
        ''' </summary>
        Public DNarr As New ArrayList
    End Class
End Class
