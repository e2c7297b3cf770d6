''' <summary>
''' Builds Modbus-style request frames for a metering module at station address Addr and turns the
''' module's replies back into a ModuleValue. Each request builder follows the same steps: fill a
''' byte array with address, function code, register start and count or data, run CRC over it, grow
''' the array by two bytes and append the checksum low byte first. The register counts are chosen so
''' that each reply has a distinct length: 9 registers give 23 bytes, 12 give 29 and 40 give 85.
''' DealData uses that length, together with the function code, to decide how to decode a reply. A
''' 23-byte reply is marked ReadPara only if the shared CommandName holds the read-configuration
''' label when the reply arrives, so the caller must set it before sending that request.
''' </summary>
Public Class EX8015
    ''' <summary>
    ''' Reads 9 registers from register 0, so the reply is 5 + 18 = 23 bytes, which DealData decodes
    ''' into model, version, ratings, address, parity/baud, ratios and times.
    ''' </summary>
    Function SearchSingleCmd(Addr As Integer) As Byte()
        Dim btBZ(5) As Byte
        Dim strCRCH, strCRCL As String
        Dim res As Long
        Dim btH, btL As Byte
        btBZ(0) = Addr
        btBZ(1) = &H3
        btBZ(2) = 0
        btBZ(3) = 0
        btBZ(4) = 0
        btBZ(5) = &H9
        res = CRC(btBZ)
        ' The "0000" padding keeps four hex digits so both Substring calls work for small
        ' checksums, e.g. 0x3A5 becomes "03A5", giving high 0x03 and low 0xA5; Right also keeps
        ' only the low 16 bits.
        strCRCL = Right("0000" & Hex(res), 4)
        btH = Val("&H" & strCRCL.Substring(0, 2)) '取得高位，低位

        btL = Val("&H" & strCRCL.Substring(2, 2))
        ' ReDim Preserve grows the frame to 8 bytes and keeps the header; the checksum goes low
        ' byte first, the reverse of the order in the hex string.
        ReDim Preserve btBZ(7)
        btBZ(6) = btL
        btBZ(7) = btH
        Return btBZ
    End Function

    ''' <summary>
    ''' The start register is 32 + 48 * Index, e.g. Index 1 gives 80 = 0x0050, sent as 0x00 0x50;
    ''' 0x28 = 40 registers makes the reply 5 + 80 = 85 bytes, which DealData handles as
    ''' measurements.
    ''' </summary>
    Public Function ReadData(Addr As Integer, Index As Integer) As Byte()
        Dim btBZ(5) As Byte
        Dim res As Long
        Dim strCRCL As String
        Dim btH, btL As Byte
        Dim strGN As String = ""
        btBZ(0) = Addr
        btBZ(1) = &H3
        strGN = Right("0000" & Hex(32 + 48 * Index), 4)
        ' The "&H.." string converts to Byte through VB's string-to-number conversion, which reads
        ' the &H prefix as hexadecimal.
        btBZ(2) = "&H" & Left(strGN, 2)
        btBZ(3) = "&H" & Right(strGN, 2)
        btBZ(4) = &H0
        btBZ(5) = &H28
        res = CRC(btBZ) '计算校验码
        strCRCL = Right("0000" & Hex(res), 4)
        btH = Val("&H" & strCRCL.Substring(0, 2)) '取得高位，低位
        btL = Val("&H" & strCRCL.Substring(2, 2))
        ReDim Preserve btBZ(7)
        btBZ(6) = btL
        btBZ(7) = btH
        Return btBZ
    End Function

    ''' <summary>
    ''' Writes five registers from 0x0004 with 10 data bytes (indexes 7 to 16), the same registers
    ''' SearchSingleCmd reads back as reply bytes 11 to 20; the module echoes start 0x0004, which
    ''' DealData tags as SetPara.
    ''' </summary>
    Function SetPara(Addr As Integer, mv As ModuleValue) As Byte()
        Dim btBZ(16) As Byte
        Dim strCRCH, strCRCL As String
        Dim res As Long
        Dim btH, btL As Byte
        Dim CMD As String
        Dim strCMD As String = ""
        btBZ(0) = Addr
        btBZ(1) = &H10
        btBZ(2) = &H0
        btBZ(3) = &H4
        btBZ(4) = &H0
        btBZ(5) = &H5
        btBZ(6) = &HA
        ' The module address fills a single byte, so it must lie in 0 to 255.
        btBZ(7) = Int(mv.Addr)
        ' Parity in bits 7-6 and the baud code BtlIndex + 3 below them, as DealData reads it back.
        btBZ(8) = mv.ParityIndex * 64 + mv.BtlIndex + 3
        ' Each 16-bit field is padded to four hex digits and split big-endian, e.g. Ubb 300 gives
        ' "012C", bytes 0x01 0x2C; values above 0xFFFF lose their upper digits. strCRCL holds
        ' Ibb's digits here, not a checksum.
        CMD = Right("0000" & Hex(mv.Ubb).Trim(), 4)
        strCRCL = Right("0000" & Hex(mv.Ibb).Trim(), 4)
        btBZ(9) = Val("&H" & (CMD.Substring(0, 2)))
        btBZ(10) = Val("&H" & (CMD.Substring(2, 2)))
        btBZ(11) = Val("&H" & (strCRCL.Substring(0, 2)))
        btBZ(12) = Val("&H" & (strCRCL.Substring(2, 2)))
        CMD = Right("0000" & Hex(mv.UpdateDataTime).Trim(), 4)
        strCRCL = Right("0000" & Hex(mv.BGlightTime).Trim(), 4)
        btBZ(13) = Val("&H" & (CMD.Substring(0, 2)))
        btBZ(14) = Val("&H" & (CMD.Substring(2, 2)))
        btBZ(15) = Val("&H" & (strCRCL.Substring(0, 2)))
        btBZ(16) = Val("&H" & (strCRCL.Substring(2, 2)))
        ' The checksum covers all 17 bytes and is appended low byte first at indexes 17 and 18.
        res = CRC(btBZ) '计算校验码
        strCRCL = Right("0000" & Hex(res), 4)
        btH = Val("&H" & strCRCL.Substring(0, 2)) '取得高位，低位
        btL = Val("&H" & strCRCL.Substring(2, 2))
        ReDim Preserve btBZ(18)
        btBZ(17) = btL
        btBZ(18) = btH
        Return btBZ
    End Function
    ''' <summary>
    ''' Reads 12 registers starting at 57 + 48 * Index; Index 1 starts at 105 = 0x0069. The reply is
    ''' 29 bytes.
    ''' </summary>
    Public Function ReadElec(Addr As Integer, Index As Integer)
        Dim btBZ(5) As Byte
        btBZ(0) = Addr
        btBZ(1) = &H3
        Dim res As Long
        Dim btH, btL As Byte
        ' For Index 0 to 3 the start registers are 57, 105, 153 and 201, i.e. 0x0039, 0x0069,
        ' 0x0099 and 0x00C9, the same addresses DealData lists when it tags write replies as
        ' setElec.
        Dim strGN As String = Right("0000" & Hex(57 + 48 * Index), 4)
        btBZ(2) = "&H" & Left(strGN, 2)
        btBZ(3) = "&H" & Right(strGN, 2)
        btBZ(4) = &H0
        btBZ(5) = &HC
        res = CRC(btBZ) '计算校验码
        Dim strCRCL As String
        strCRCL = Right("0000" & Hex(res), 4)
        btH = Val("&H" & strCRCL.Substring(0, 2)) '取得高位，低位
        btL = Val("&H" & strCRCL.Substring(2, 2))
        ReDim Preserve btBZ(7)
        btBZ(6) = btL
        btBZ(7) = btH
        Return btBZ
    End Function
    ''' <summary>
    ''' ElecType picks one of SetDn's four entries (0 to 3; a larger value is outside the array),
    ''' and together with index it sets byte 3, stepping by 4 per ElecType from a base of 126, 146
    ''' or 166. An index outside 0 to 2 leaves byte 3 at 0.
    ''' </summary>
    Public Function SetElec(Addr As Integer, mv As ModuleValue, index As Integer, ElecType As Integer)
        Dim btBZ(16) As Byte
        Dim res As Long
        Dim btH, btL As Byte
        Dim CMD As String
        Dim strCMD As String = ""
        Dim strCRCL As String = ""
        btBZ(0) = Addr
        btBZ(1) = &HF4
        btBZ(2) = &H3
        Select Case index
            Case 0
                btBZ(3) = 126 + 4 * ElecType      '寄存器地址
            Case 1
                btBZ(3) = 146 + 4 * ElecType      '寄存器地址
            Case 2
                btBZ(3) = 166 + 4 * ElecType      '寄存器地址
        End Select
        btBZ(4) = 1
        btBZ(5) = 4
        btBZ(6) = 4
        btBZ(7) = 0
        btBZ(8) = &HFF
        btBZ(9) = 1
        btBZ(10) = &HFE
        btBZ(11) = 2
        btBZ(12) = &HFD
        Dim strDn As Double
        ' This inverts DealData's energy formula: raw = 7200000 * energy / (U0 * I0 * Ubb * Ibb).
        ' With SetDn 100, U0 250, I0 5 and both ratios 1: 720000000 / 1250 = 576000; DealData
        ' turns 576000 back into 576000 * 1250 / 7200000 = 100.0000. U0, I0, Ubb and Ibb must be
        ' nonzero.
        strDn = 7200000 * (mv.SetDn((ElecType))) / mv.U0 / mv.I0 / mv.Ubb / mv.Ibb
        ' Hex works on the quotient rounded to a whole number; padding to eight digits gives four
        ' big-endian bytes, e.g. 576000 becomes "0008CA00", bytes 00 08 CA 00. Digits beyond eight
        ' are dropped.
        CMD = Right("0000000000" & Hex(strDn), 8)
        btBZ(13) = Val("&h" & Mid(CMD, 1, 2))
        btBZ(14) = Val("&h" & Mid(CMD, 3, 2))
        btBZ(15) = Val("&h" & Mid(CMD, 5, 2))
        btBZ(16) = Val("&h" & Mid(CMD, 7, 2))
        ' The checksum covers all 17 bytes and is stored low byte first, as in the other builders.
        res = CRC(btBZ) '计算校验码
        CMD = Right("0000" & Hex(res), 4)
        btH = Val("&H" & (CMD.Substring(0, 2))) '取得高位，低位
        btL = Val("&H" & (CMD.Substring(2, 2)))
        ReDim Preserve btBZ(18)
        btBZ(17) = btL
        btBZ(18) = btH
        Return btBZ
    End Function
    ''' <summary>
    ''' Returns Nothing when JudgeCheck rejects the frame or when byte 1 is neither 0x03 nor 0x10. A
    ''' read reply of any length other than 23, 29 or 85 returns a ModuleValue whose DataType is
    ''' still 0 and whose ValueHsh is empty. Energies are scaled by the U0, I0, Ubb and Ibb
    ''' arguments, not by mv's fields, so the caller passes the module's ratings.
    ''' </summary>
    Public Function DealData(Data() As Byte, U0 As Double, I0 As Double, Ubb As Double, Ibb As Double) As ModuleValue
        Dim dct As New Dictionary(Of String, String)
        Dim dct2 As New Dictionary(Of String, String)
        ' ycss is a Double and stands first in every product, so the byte arithmetic runs in
        ' Double; without it Data(3) * 256 * 256 * 256 would be Integer and overflow once Data(3)
        ' reaches 128. Its value of 1 leaves results unchanged.
        Dim ycss As Double = 1
        Dim res As Double = 0
        Dim res2 As Double = 0
        Dim res3 As Double = 0
        Dim str As String = ""
        Dim mv As New ModuleValue
        Dim Darr As New ArrayList

        ycss = 1
        If (JudgeCheck(Data)) Then
            If (Data(1) = &H3) Then
                Select Case Data.Length
                    Case 23
                        ' Both the search and the read-configuration requests produce 23-byte
                        ' replies, so the shared CommandName tells them apart; clearing it makes
                        ' the next 23-byte reply count as SearchData.
                        If (CommandName.Trim() = "读配置参数") Then
                            mv.DataType = CommandType.ReadPara
                            CommandName = ""
                        Else
                            mv.DataType = CommandType.SearchData
                        End If
                        ' The two hex digits of byte 3 are split around a dash and followed by
                        ' byte 4, e.g. 0x80 and 0x15 give "EX8-015".
                        str = Right("00" & Hex(Data(3)), 2)
                        mv.ModType = "EX" & Left(str, 1) & "-" & Right(str, 1) & Right("00" & Hex(Data(4)), 2)
                        ' The hex digits are read back as a decimal number, e.g. 0x12 gives "12",
                        ' then 1.2, then "V1.2".
                        Dim strbb As String = Format(Val(Hex(Data(6))) / 10, "#0.0")
                        mv.Version = "V" & strbb
                        ' Registers are big-endian, high * 256 + low, e.g. 0x00 0xFA gives U0 =
                        ' 250; I0 is the register divided by ten.
                        mv.U0 = (ycss * Data(7) * 256 + Data(8)).ToString()
                        mv.I0 = (ycss * Data(9) * 256 + Data(10)) / 10
                        mv.Addr = (ycss * Data(11)).ToString()
                        ' Byte 12 is the parity/baud byte SetPara writes. The high digit goes
                        ' through ZHuanHuan and its first two characters choose ParityIndex; the
                        ' low digit 3 to 7 maps to BtlIndex 0 to 4, undoing BtlIndex + 3. E.g.
                        ' 0x84 gives BtlIndex 1; any other low digit leaves BtlIndex at 0.
                        str = Right("00" & Hex(Data(12)).Trim(), 2)
                        Dim strParityIndex As String = ZHuanHuan(Mid(str, 1, 1))
                        Select Case Mid(strParityIndex, 1, 2)
                            Case "00"
                                mv.ParityIndex = 0
                            Case "01"
                                mv.ParityIndex = 1
                            Case "10"
                                mv.ParityIndex = 2
                            Case "11"
                                mv.ParityIndex = 3
                        End Select
                        Select Case Mid(str, 2, 1)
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
                        mv.Ubb = (ycss * Data(13) * 256 + Data(14)).ToString()
                        mv.Ibb = (ycss * Data(15) * 256 + Data(16)).ToString()
                        mv.UpdateDataTime = (ycss * Data(17) * 256 + Data(18)).ToString()
                        mv.BGlightTime = (ycss * Data(19) * 256 + Data(20)).ToString()
                    ' Six 32-bit big-endian counters start at bytes 3, 7, 11, 15, 19 and 23. Bytes
                    ' 11 to 14 are decoded fifth, so DNArr's order differs from register order,
                    ' and DNArr keeps only the number before the first comma.
                    Case 29
                        mv.DataType = CommandType.ReadElec
                        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' Energy = raw * U0 * I0 * Ubb * Ibb / 7200000, e.g. raw 576000 with 250,
                        ' 5, 1, 1 gives "100.0000"; each entry is "value,unit,time".
                        res = ycss * Data(3) * 256 * 256 * 256 + ycss * Data(4) * 256 * 256 _
                        + ycss * Data(5) * 256 + Data(6)
                        str = Format(res * U0 * I0 * Ubb * Ibb / 7200000, "#0.0000") & ",kWh," & mv.GatherTime
                        dct.Add("正向有功总电能", str)
                        Darr.Add(str.Split(",")(0))
                        res = ycss * Data(7) * 256 * 256 * 256 + ycss * Data(8) * 256 * 256 _
                        + ycss * Data(9) * 256 + Data(10)
                        str = Format(res * U0 * I0 * Ubb * Ibb / 7200000, "#0.0000") & ",kWh," & mv.GatherTime
                        dct.Add("反向有功总电能", str)
                        Darr.Add(str.Split(",")(0))
                        res = ycss * Data(15) * 256 * 256 * 256 + ycss * Data(16) * 256 * 256 _
                        + ycss * Data(17) * 256 + Data(18)
                        str = Format(res * U0 * I0 * Ubb * Ibb / 7200000, "#0.0000") & ",kWh," & mv.GatherTime
                        dct.Add("正向无功总电能", str)
                        Darr.Add(str.Split(",")(0))
                        res = ycss * Data(19) * 256 * 256 * 256 + ycss * Data(20) * 256 * 256 _
                        + ycss * Data(21) * 256 + Data(22)
                        str = Format(res * U0 * I0 * Ubb * Ibb / 7200000, "#0.0000") & ",kWh," & mv.GatherTime
                        dct.Add("反向无功总电能", str)
                        Darr.Add(str.Split(",")(0))
                        res = ycss * Data(11) * 256 * 256 * 256 + ycss * Data(12) * 256 * 256 _
                        + ycss * Data(13) * 256 + Data(14)
                        str = Format(res * U0 * I0 * Ubb * Ibb / 7200000, "#0.0000") & ",kWh," & mv.GatherTime
                        dct.Add("总有功电能", str)
                        Darr.Add(str.Split(",")(0))
                        res = ycss * Data(23) * 256 * 256 * 256 + ycss * Data(24) * 256 * 256 _
                        + ycss * Data(25) * 256 + Data(26)
                        str = Format(res * U0 * I0 * Ubb * Ibb / 7200000, "#0.0000") & ",kWh," & mv.GatherTime
                        dct.Add("总无功电能", str)
                        Darr.Add(str.Split(",")(0))
                        mv.DNArr = Darr
                        mv.ValueHsh = dct
                    ' Bytes 77 to 81 hold decimal exponents for voltage, current, active, reactive
                    ' and apparent power. Each 16-bit value becomes raw / 10000 * 10 ^ exponent,
                    ' e.g. raw 22000 with exponent 1 gives 22 V.
                    Case 85
                        mv.DataType = CommandType.ReadDcs
                        mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        Dim dyn As Integer = Data(77)
                        Dim ddn As Integer = Data(78)
                        Dim dpn As Integer = Data(79)
                        Dim dqn As Integer = Data(80)
                        Dim dsn As Integer = Data(81)
                        Dim strdct As String = Right("00" & Hex(Data(82)), 2)
                        ' Both hex digits of byte 82 go through ZHuanHuan and are joined. When the
                        ' fifth character, which comes from the low digit, is "1", every active
                        ' and reactive power value, total and per-phase, is negated; apparent
                        ' power never is.
                        Dim strv1 As String = ZHuanHuan(Mid(strdct, 1, 1)) & ZHuanHuan(Mid(strdct, 2, 1))
                        str = ((ycss * Data(3) * 256 + Data(4)) / 10000 * (10 ^ (dyn))) & ",V," & mv.GatherTime
                        dct2.Add("A相电压", str)
                        str = ((ycss * Data(5) * 256 + Data(6)) / 10000 * (10 ^ (dyn))) & ",V," & mv.GatherTime
                        dct2.Add("B相电压", str)
                        str = ((ycss * Data(7) * 256 + Data(8)) / 10000 * (10 ^ (dyn))) & ",V," & mv.GatherTime
                        dct2.Add("C相电压", str)
                        str = ((ycss * Data(9) * 256 + Data(10)) / 10000 * (10 ^ (dyn))) & ",V," & mv.GatherTime
                        dct2.Add("AB线电压", str)
                        str = ((ycss * Data(11) * 256 + Data(12)) / 10000 * (10 ^ (dyn))) & ",V," & mv.GatherTime
                        dct2.Add("BC线电压", str)
                        str = ((ycss * Data(13) * 256 + Data(14)) / 10000 * (10 ^ (dyn))) & ",V," & mv.GatherTime
                        dct2.Add("CA线电压", str)
                        str = ((ycss * Data(15) * 256 + Data(16)) / 10000 * (10 ^ (ddn))) & ",A," & mv.GatherTime
                        dct2.Add("A相电流", str)
                        str = ((ycss * Data(17) * 256 + Data(18)) / 10000 * (10 ^ (ddn))) & ",A," & mv.GatherTime
                        dct2.Add("B相电流", str)
                        str = ((ycss * Data(19) * 256 + Data(20)) / 10000 * (10 ^ (ddn))) & ",A," & mv.GatherTime
                        dct2.Add("C相电流", str)

                        If (Mid(strv1, 5, 1) = "1") Then
                            str = (0 - (ycss * Data(21) * 256 + Data(22)) / 10000 * (10 ^ (dpn))) & ",kW," & mv.GatherTime
                        Else
                            str = ((ycss * Data(21) * 256 + Data(22)) / 10000 * (10 ^ (dpn))) & ",kW," & mv.GatherTime
                        End If
                        dct2.Add("有功功率", str)
                        If (Mid(strv1, 5, 1) = "1") Then
                            str = (0 - (ycss * Data(23) * 256 + Data(24)) / 10000 * (10 ^ (dqn))) & ",kvar," & mv.GatherTime
                        Else
                            str = ((ycss * Data(23) * 256 + Data(24)) / 10000 * (10 ^ (dqn))) & ",kvar," & mv.GatherTime
                        End If
                        dct2.Add("无功功率", str)
                        str = ((ycss * Data(25) * 256 + Data(26)) / 10000 * (10 ^ (dsn))) & ",kVA," & mv.GatherTime
                        dct2.Add("视在功率", str)
                        ' Power factors pass the two bytes through BM and are divided by 10000;
                        ' they have no unit, so the middle field is empty.
                        str = (BM(Data(27), Data(28)) / 10000) & ",," & mv.GatherTime
                        dct2.Add("功率因数", str)
                        If (Mid(strv1, 5, 1) = "1") Then
                            str = (0 - (ycss * Data(29) * 256 + Data(30)) / 10000 * (10 ^ (dpn))) & ",kW," & mv.GatherTime
                        Else
                            str = ((ycss * Data(29) * 256 + Data(30)) / 10000 * (10 ^ (dpn))) & ",kW," & mv.GatherTime
                        End If
                        dct2.Add("A相有功功率", str)
                        If (Mid(strv1, 5, 1) = "1") Then
                            str = (0 - (ycss * Data(31) * 256 + Data(32)) / 10000 * (10 ^ (dpn))) & ",kW," & mv.GatherTime
                        Else
                            str = ((ycss * Data(31) * 256 + Data(32)) / 10000 * (10 ^ (dpn))) & ",kW," & mv.GatherTime
                        End If
                        dct2.Add("B相有功功率", str)
                        If (Mid(strv1, 5, 1) = "1") Then
                            str = (0 - (ycss * Data(33) * 256 + Data(34)) / 10000 * (10 ^ (dpn))) & ",kW," & mv.GatherTime
                        Else
                            str = ((ycss * Data(33) * 256 + Data(34)) / 10000 * (10 ^ (dpn))) & ",kW," & mv.GatherTime
                        End If
                        dct2.Add("C相有功功率", str)
                        If (Mid(strv1, 5, 1) = "1") Then
                            str = (0 - (ycss * Data(35) * 256 + Data(36)) / 10000 * (10 ^ (dqn))) & ",kvar," & mv.GatherTime
                        Else
                            str = ((ycss * Data(35) * 256 + Data(36)) / 10000 * (10 ^ (dqn))) & ",kvar," & mv.GatherTime
                        End If
                        dct2.Add("A相无功功率", str)
                        If (Mid(strv1, 5, 1) = "1") Then
                            str = (0 - (ycss * Data(37) * 256 + Data(38)) / 10000 * (10 ^ (dqn))) & ",kvar," & mv.GatherTime
                        Else
                            str = ((ycss * Data(37) * 256 + Data(38)) / 10000 * (10 ^ (dqn))) & ",kvar," & mv.GatherTime
                        End If
                        dct2.Add("B相无功功率", str)
                        If (Mid(strv1, 5, 1) = "1") Then
                            str = (0 - (ycss * Data(39) * 256 + Data(40)) / 10000 * (10 ^ (dqn))) & ",kvar," & mv.GatherTime
                        Else
                            str = ((ycss * Data(39) * 256 + Data(40)) / 10000 * (10 ^ (dqn))) & ",kvar," & mv.GatherTime
                        End If
                        dct2.Add("C相无功功率", str)
                        str = ((ycss * Data(41) * 256 + Data(42)) / 10000 * (10 ^ (dsn))) & ",kVA," & mv.GatherTime
                        dct2.Add("A相视在功率", str)
                        str = ((ycss * Data(43) * 256 + Data(44)) / 10000 * (10 ^ (dsn))) & ",kVA," & mv.GatherTime
                        dct2.Add("B相视在功率", str)
                        str = ((ycss * Data(45) * 256 + Data(46)) / 10000 * (10 ^ (dsn))) & ",kVA," & mv.GatherTime
                        dct2.Add("C相视在功率", str)
                        str = (BM(Data(47), Data(48)) / 10000) & ",," & mv.GatherTime
                        dct2.Add("A相功率因数", str)
                        str = (BM(Data(49), Data(50)) / 10000) & ",," & mv.GatherTime
                        dct2.Add("B相功率因数", str)
                        str = (BM(Data(51), Data(52)) / 10000) & ",," & mv.GatherTime
                        dct2.Add("C相功率因数", str)
                        ' Bytes 53 to 76 hold six 32-bit energies in register order and use the
                        ' same formula as the 29-byte case, but here DNArr keeps the full
                        ' "value,unit,time" strings.
                        res = ycss * Data(53) * 256 * 256 * 256 + ycss * Data(54) * 256 * 256 _
                       + ycss * Data(55) * 256 + Data(56)
                        str = Format(res * U0 * I0 * Ubb * Ibb / 7200000, "#0.0000") & ",kWh," & mv.GatherTime
                        dct.Add("正向有功电能", str)
                        Darr.Add(str)
                        res = ycss * Data(57) * 256 * 256 * 256 + ycss * Data(58) * 256 * 256 _
                        + ycss * Data(59) * 256 + Data(60)
                        str = Format(res * U0 * I0 * Ubb * Ibb / 7200000, "#0.0000") & ",kWh," & mv.GatherTime
                        dct.Add("反向有功电能", str)
                        Darr.Add(str)
                        res = ycss * Data(61) * 256 * 256 * 256 + ycss * Data(62) * 256 * 256 _
                        + ycss * Data(63) * 256 + Data(64)
                        str = Format(res * U0 * I0 * Ubb * Ibb / 7200000, "#0.0000") & ",kWh," & mv.GatherTime
                        dct.Add("总有功电能", str)
                        Darr.Add(str)
                        res = ycss * Data(65) * 256 * 256 * 256 + ycss * Data(66) * 256 * 256 _
                        + ycss * Data(67) * 256 + Data(68)
                        str = Format(res * U0 * I0 * Ubb * Ibb / 7200000, "#0.0000") & ",kWh," & mv.GatherTime
                        dct.Add("正向无功电能", str)
                        Darr.Add(str)
                        res = ycss * Data(69) * 256 * 256 * 256 + ycss * Data(70) * 256 * 256 _
                        + ycss * Data(71) * 256 + Data(72)
                        str = Format(res * U0 * I0 * Ubb * Ibb / 7200000, "#0.0000") & ",kWh," & mv.GatherTime
                        dct.Add("反向无功电能", str)
                        Darr.Add(str)
                        res = ycss * Data(73) * 256 * 256 * 256 + ycss * Data(74) * 256 * 256 _
                        + ycss * Data(75) * 256 + Data(76)
                        str = Format(res * U0 * I0 * Ubb * Ibb / 7200000, "#0.0000") & ",kWh," & mv.GatherTime
                        dct.Add("总无功电能", str)
                        Darr.Add(str)

                        mv.DNArr = Darr
                        ' The 85-byte reply fills ValueHsh with the measurements, the 29-byte one
                        ' with the energies.
                        mv.ValueHsh = dct2
                End Select
                Return mv
            ElseIf (Data(1) = &H10) Then
                ' Bytes 2 and 3 of a write echo are the start register as four hex digits; "0004"
                ' is SetPara's start, and every other address, the ReadElec bases included, is
                ' tagged setElec.
                Dim strcmd3 As String = Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
                Select Case strcmd3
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
    ''' <summary>
    ''' Tells which kind of reply DealData decoded; no member has the value 4, and 0 is left on a
    ''' ModuleValue from an unrecognised read length.
    ''' </summary>
    Enum CommandType
        SearchData = 1
        ReadDcs = 2
        ReadElec = 3
        setElec = 5
        ReadPara = 6
        SetPara = 7
    End Enum
    ''' <summary>
    ''' Carries data both ways: DealData fills it from replies, while SetPara and SetElec read the
    ''' values to send from it. The defaults 250, 5, 1 and 1 apply until a 23-byte reply overwrites
    ''' them.
    ''' </summary>
    Public Class ModuleValue
        Public Length As Long
        Public ModBtl, ModSetting As String
        Public Addr As Integer                 '表地址
        ''' <summary>
        ''' U0, I0, Ubb and Ibb are divisors in SetElec, so they must stay nonzero.
        ''' </summary>
        Public U0 As Integer = 250           '模块额定电压
        Public Ubb As Integer = 1               '模块倍率
        Public I0 As Integer = 5             '模块额定电流 
        Public Ibb As Integer = 1               '模块倍率
        Public ModType As String = ""          '模块类型
        Public Version As String = ""          '版本号
        Public DataType As CommandType       '数据类型
        Public GatherTime As String
        ''' <summary>
        ''' Maps a label to a "value,unit,time" string; DealData assigns a new dictionary in the
        ''' 29-byte and 85-byte cases.
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String)    '数据
        Public ElecValueHsh As New Dictionary(Of String, String)
        Public BtlIndex As Integer
        Public ParityIndex As Integer
        Public UpdateDataTime As Integer
        Public BGlightTime As Integer
        ''' <summary>
        ''' Stays Nothing until a 29-byte or 85-byte reply is decoded.
        ''' </summary>
        Public DNArr As ArrayList
        ''' <summary>
        ''' Four entries, indexes 0 to 3, chosen by ElecType in SetElec.
        ''' </summary>
        Public SetDn(3) As Double


    End Class
End Class
