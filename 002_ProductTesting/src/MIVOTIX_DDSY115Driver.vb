''' <summary>
''' Builds request frames for a metering device and turns its replies into ModuleValue objects. Each
''' builder sets a frame of address, function byte, two-byte register start and two-byte count;
''' write frames then add a byte count and the data bytes, and AddCrc appends two check bytes
''' computed by LocalData.CRC. DealData checks a reply with LocalData.JudgeCheck and sorts it by
''' function byte: register reads by reply length, register writes by the echoed register start. Two
''' reads give replies of the same length, so the caller must put the matching name in
''' LocalData.CommandName before parsing; DealData clears it afterwards. ModuleValue carries
''' settings into the write builders and parsed values out of DealData.
''' </summary>
Public Class MIVOTIX_DDSY115Driver
#Region "方法"
    ''' <summary>
    ''' DealData stores these values in ModuleValue.DataType to say which request a reply answers;
    ''' numbering starts at 1, so a DataType of 0 means the reply was valid but not recognised.
    ''' </summary>
    Public Enum CommandType
        SearchSingle = 1
        ReadBasicPara = 2
        ReadELec = 3
        ClearElec = 4
        Reacharge = 5
        ReadAllPara = 6
        SetBtl = 7
        SetEnable = 8
        SetGlbhmxz = 9
        Read645Addr = 10
        Set645Addr = 11
        ReadMeterAccount = 12
        SetMeterAccount = 13
        ReadSwitchState = 14
        SetSwitchState = 15

    End Enum
    ''' <summary>
    ''' Returns a copy of cmd that is two bytes longer, with the check value appended; every builder
    ''' below ends by calling it, and callers send the result unchanged.
    ''' </summary>
    Private Function AddCrc(ByVal cmd As Byte()) As Byte()
        Dim crc As Int64
        Dim crcstr As String
        Dim crch, crcl As Byte
        Dim n As Integer = UBound(cmd)
        Dim buf(n + 2) As Byte
        Dim i As Integer
        For i = 0 To UBound(cmd)
            buf(i) = cmd(i)
        Next
        ' The check is computed over the unpadded command only, so the two new bytes are not part
        ' of it.
        crc = LocalData.CRC(cmd) '计算校验码
        ' Hex is padded to at least four digits and cut to the last four, keeping the low 16 bits;
        ' a check of &H1A2B gives "1A2B", so crch is &H1A and crcl is &H2B.
        crcstr = (Right("0000" & Hex(crc), 4))
        crch = Val("&H" & crcstr.Substring(0, 2))
        crcl = Val("&H" & crcstr.Substring(2, 2))
        ' The low byte goes first, so the example frame ends 2B 1A.
        buf(n + 1) = crcl
        buf(n + 2) = crch
        Return buf
    End Function

    ''' <summary>
    ''' Asks for 8 registers starting at 0, which gives the 21-byte reply that DealData reads as a
    ''' search result when CommandName holds the search name.
    ''' </summary>
    Public Function SearchSingle(ByVal Addr As Integer) As Byte()
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = 3
        cmd(2) = 0
        cmd(3) = 0
        cmd(4) = 0
        cmd(5) = 8
        Return AddCrc(cmd)
    End Function
    ''' <summary>
    ''' Asks for 8 registers starting at &amp;H20; the reply is the same length as SearchSingle's,
    ''' which is why DealData needs CommandName to tell them apart.
    ''' </summary>
    Public Function ReadBasicPara(ByVal Addr As Integer) As Byte()
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = 3
        cmd(2) = 0
        cmd(3) = &H20
        cmd(4) = 0
        cmd(5) = &H8
        Return AddCrc(cmd)
    End Function
    ''' <summary>
    ''' Asks for 16 registers starting at &amp;H0C; DealData recognises the 37-byte reply and reads
    ''' seven four-byte energy counters from it.
    ''' </summary>
    Public Function ReadELec(ByVal Addr As Byte) As Byte()
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = 3
        cmd(2) = 0
        cmd(3) = &HC
        cmd(4) = 0
        cmd(5) = &H10
        Return AddCrc(cmd)
    End Function
    ''' <summary>
    ''' Writes 12 registers from &amp;H0C, the start of the block ReadELec reads, with all 24 data
    ''' bytes set to zero.
    ''' </summary>
    Public Function ClearElec(ByVal Addr As Integer) As Byte()
        Dim cmd(30) As Byte
        cmd(0) = Addr
        cmd(1) = &H10
        cmd(2) = 0
        cmd(3) = &HC
        cmd(4) = 0
        cmd(5) = &HC
        ' The byte count must be twice the register count in cmd(5): 12 registers need &H18 = 24
        ' bytes, which fill indices 7 to 30.
        cmd(6) = &H18
        cmd(7) = 0
        cmd(8) = 0
        cmd(9) = 0
        cmd(10) = 0
        cmd(11) = 0
        cmd(12) = 0
        cmd(13) = 0
        cmd(14) = 0
        cmd(15) = 0
        cmd(16) = 0
        cmd(17) = 0
        cmd(18) = 0
        cmd(19) = 0
        cmd(20) = 0
        cmd(21) = 0
        cmd(22) = 0
        cmd(23) = 0
        cmd(24) = 0
        cmd(25) = 0
        cmd(26) = 0
        cmd(27) = 0
        cmd(28) = 0
        cmd(29) = 0
        cmd(30) = 0
        Return AddCrc(cmd)
    End Function
    ''' <summary>
    ''' Writes 2 registers (4 bytes) at &amp;H1A from the Yffsydl hex text; DealData confirms
    ''' success when the write reply echoes start "001A".
    ''' </summary>
    Public Function Reacharge(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim cmd(10) As Byte
        cmd(0) = Addr
        cmd(1) = &H10
        cmd(2) = 0
        cmd(3) = &H1A
        cmd(4) = 0
        cmd(5) = 2
        cmd(6) = 4
        ' Yffsydl is read as eight hex digits, two per byte with the most significant first;
        ' "000004B0" gives 00 00 04 B0. Mid returns less than two characters if the text is
        ' shorter than eight characters.
        cmd(7) = "&H" & Mid(mv.Yffsydl, 1, 2)
        cmd(8) = "&H" & Mid(mv.Yffsydl, 3, 2)
        cmd(9) = "&H" & Mid(mv.Yffsydl, 5, 2)
        cmd(10) = "&H" & Mid(mv.Yffsydl, 7, 2)
        Return AddCrc(cmd)
    End Function
    ''' <summary>
    ''' Asks for 7 registers starting at 2; the 19-byte reply is decoded by the Case 10 branch of
    ''' DealData.
    ''' </summary>
    Public Function ReadAllPara(ByVal Addr As Integer) As Byte()
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = 3
        cmd(2) = 0
        cmd(3) = 2
        cmd(4) = 0
        cmd(5) = 7
        Return AddCrc(cmd)
    End Function
    ''' <summary>
    ''' Writes one register at 4 holding the address in the high byte and packed parity and baud
    ''' settings in the low byte.
    ''' </summary>
    Public Function SetBtl(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim cmd(8) As Byte
        cmd(0) = Addr
        cmd(1) = &H10
        cmd(2) = 0
        cmd(3) = 4
        cmd(4) = 0
        cmd(5) = 1
        cmd(6) = 2
        ' The address is taken from mv.Addr, not from the Addr parameter, so the frame goes to the
        ' current address while the register receives the address in mv.
        cmd(7) = Val(mv.Addr)
        Dim stri As String = ""
        ' The last two characters of LocalData.Bin(ParityIndex) plus "00" form a four-character
        ' string, which LocalData.BCDToHex converts into the upper hex digit.
        stri = Microsoft.VisualBasic.Right(LocalData.Bin(mv.ParityIndex), 2) & "00"
        stri = LocalData.BCDToHex(stri)
        ' BtlIndex is stored plus 3 in the low hex digit, so indices 0 to 4 give 3 to 7;
        ' DealData's Case 10 reverses this by mapping low bits 0011 to 0111 back to 0 to 4.
        stri = stri & Trim(Str(mv.BtlIndex + 3))
        ' The text is parsed as a hex Long, so "&H" plus, for example, "45" gives &H45 before
        ' being stored in the byte.
        cmd(8) = Val("&H" & stri & "&")
        Return AddCrc(cmd)
    End Function
    ''' <summary>
    ''' Writes one register at 5: the high byte holds &amp;H55 when Yffsn is set and the low byte
    ''' holds &amp;H66 when Glbhsn is set, otherwise 0; DealData reads the same markers back.
    ''' </summary>
    Public Function SetEnable(ByVal Addr As Byte, ByVal mv As ModuleValue) As Byte()
        Dim cmd(8) As Byte
        cmd(0) = Addr
        cmd(1) = &H10
        cmd(2) = 0
        cmd(3) = 5
        cmd(4) = 0
        cmd(5) = 1
        cmd(6) = 2
        If mv.Yffsn = True Then
            cmd(7) = &H55
        Else : cmd(7) = 0
        End If
        If mv.Glbhsn = True Then
            cmd(8) = &H66
        Else : cmd(8) = 0
        End If
        Return AddCrc(cmd)
    End Function
    ''' <summary>
    ''' Writes the Glbhmxz threshold to register 8 as hundredths in two bytes; DealData divides by
    ''' 100 on read.
    ''' </summary>
    Public Function SetGlbhmxz(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim cmd(8) As Byte
        cmd(0) = Addr
        cmd(1) = &H10
        cmd(2) = 0
        cmd(3) = 8
        cmd(4) = 0
        cmd(5) = 1
        cmd(6) = 2
        ' Val takes the numeric prefix of the text, so "5.5" becomes 550. The value must stay at
        ' or below 655.35 to fit in two bytes.
        Dim i As Int64 = Val(mv.Glbhmxz) * 100
        ' 550 splits into high byte 2 (550/256 rounded down) and low byte 38 (550 Mod 256).
        cmd(7) = Int(i / 256)
        cmd(8) = i Mod 256
        Return AddCrc(cmd)
    End Function
    ''' <summary>
    ''' Asks for 3 registers (6 bytes) at 9, decoded by DealData's Case 2 into a 12-digit hex
    ''' string.
    ''' </summary>
    Public Function Read645Addr(ByVal Addr As Integer) As Byte()
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = 3
        cmd(2) = 0
        cmd(3) = 9
        cmd(4) = 0
        cmd(5) = 3
        Return AddCrc(cmd)
    End Function
    ''' <summary>
    ''' Writes the six address bytes into 3 registers at 9, the same registers Read645Addr reads.
    ''' </summary>
    Public Function Set645Addr(ByVal Addr As Byte, ByVal mv As ModuleValue) As Byte()
        Dim cmd(12) As Byte
        cmd(0) = Addr
        cmd(1) = &H10
        cmd(2) = 0
        cmd(3) = 9
        cmd(4) = 0
        cmd(5) = 3
        cmd(6) = 6
        ' The address text is padded on the left to 12 characters, and longer text keeps only its
        ' last 12, so "123456" becomes "000000123456".
        Dim str As String = Microsoft.VisualBasic.Right("000000000000" & mv.Addr645, 12)
        Dim i As Integer
        For i = 0 To 5
            ' Each pair of characters is parsed as hex, so the example gives bytes 00 00 00 12 34
            ' 56, most significant first.
            cmd(7 + i) = Val("&H" & Mid(str, 2 * i + 1, 2))
        Next
        Return AddCrc(cmd)
    End Function
    ''' <summary>
    ''' Asks for 2 registers (4 bytes) at &amp;H4E; the 13-byte reply is decoded by DealData's Case
    ''' 0.
    ''' </summary>
    Public Function ReadMeterAccount(ByVal Addr As Integer) As Byte()
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = 3
        cmd(2) = 0
        cmd(3) = &H4E
        cmd(4) = 0
        cmd(5) = 2
        Return AddCrc(cmd)
    End Function
    ''' <summary>
    ''' Writes the meter account as four bytes to the same two registers at &amp;H4E that
    ''' ReadMeterAccount reads.
    ''' </summary>
    Public Function SetMeterAccount(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim cmd(10) As Byte
        cmd(0) = Addr
        cmd(1) = &H10
        cmd(2) = 0
        cmd(3) = &H4E
        cmd(4) = 0
        cmd(5) = 2
        cmd(6) = 4
        ' Padded or cut to eight characters, so "1234" is sent as 00 00 12 34.
        Dim str As String = Microsoft.VisualBasic.Right("00000000" & mv.MeterAccount, 8)
        Dim i As Integer
        For i = 0 To 3
            cmd(7 + i) = "&H" & Mid(str, 2 * i + 1, 2)
        Next
        Return AddCrc(cmd)
    End Function
    ''' <summary>
    ''' Uses function byte 1 to read one item at address 0; DealData decodes the reply under Case 1.
    ''' </summary>
    Public Function ReadSwitchState(ByVal Addr As Integer) As Byte()
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = &H1
        cmd(2) = 0
        cmd(3) = &H0
        cmd(4) = 0
        cmd(5) = &H1
        Return AddCrc(cmd)
    End Function
    ''' <summary>
    ''' Uses function byte 5 on item 0 with value FF 00 to switch on or 00 00 to switch off; the
    ''' reply only sets DataType, through Case 5.
    ''' </summary>
    Public Function SetSwitchState(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim cmd(5) As Byte
        cmd(0) = Addr
        cmd(1) = &H5
        cmd(2) = 0
        cmd(3) = &H0
        ' Only the high value byte changes; cmd(5) stays 0 in both cases.
        If mv.IsSwitchOn Then
            cmd(4) = &HFF
        Else : cmd(4) = &H0

        End If
        cmd(5) = &H0
        Return AddCrc(cmd)
    End Function

    ''' <summary>
    ''' Returns Nothing when LocalData.JudgeCheck rejects the frame. Otherwise it returns a
    ''' ModuleValue whose DataType names the request the reply answers, or 0 when the function byte,
    ''' length or echoed register start matches no known case.
    ''' </summary>
    Public Function DealData(ByVal Data As Byte()) As ModuleValue
        Dim mv As New ModuleValue
        ' bl is 1, so every multiplication by it leaves the raw value unchanged.
        Dim bl As Double = 1   '电压 电流电量系数
        Dim DataList As New ArrayList
        If LocalData.JudgeCheck(Data) = True Then
            ' Byte 1 of the reply echoes the function byte of the request and picks the branch.
            Select Case Data(1)
                Case 1 '读取开关状态
                    mv.DataType = CommandType.ReadSwitchState
                    ' Data(3) is turned into two hex digits, each converted by
                    ' LocalData.ZHuanHuan; only the last character of the result decides the
                    ' switch state.
                    Dim str As String = Microsoft.VisualBasic.Right("0" & Hex(Data(3)), 2)
                    Dim stri As String = LocalData.ZHuanHuan(Microsoft.VisualBasic.Left(str, 1)) & LocalData.ZHuanHuan(Microsoft.VisualBasic.Right(str, 1))
                    Dim a As Byte = Val(Mid(stri, Len(stri), 1))

                    ' A value of 0 means off and anything above 0 means on, so every reply sets
                    ' IsSwitchOn.
                    If a < 1 Then
                        mv.IsSwitchOn = False
                    ElseIf a > 0 Then
                        mv.IsSwitchOn = True
                    End If
                Case 5 '设置开关状态成功
                    mv.DataType = CommandType.SetSwitchState
                Case 3  '读取寄存器
                    ' A reply of length L has its values at indices 3 to L-3. Subtracting 9 gives
                    ' 12 for the 8-register reads, 28 for 16 registers, 10 for 7, 2 for 3 and 0
                    ' for 2; other lengths leave DataType at 0.
                    Select Case Data.Length - 9
                        Case 12
                            ' SearchSingle and ReadBasicPara both produce 21-byte replies, so the
                            ' caller must set CommandName to the matching name before this call.
                            ' If the name matches neither, only CommandName is cleared.
                            If LocalData.CommandName = "单台搜索" Then  '单台搜索
                                mv.DataType = CommandType.SearchSingle
                                ' The device address is read from Data(11) of the reply rather
                                ' than from its first byte.
                                mv.Addr = Data(11)
                                Dim sblx = Chr(Data(3)) & Chr(Data(4))
                                If sblx = "DG" Or sblx = "dg" Then
                                    sblx = "DDSY"
                                End If
                                ' The model suffix depends only on Data(5) being &H0F; the two
                                ' type characters come from Data(3) and Data(4).
                                If Data(5) = &HF Then
                                    sblx = sblx & "115"
                                Else : sblx = sblx & "未知型号"
                                End If
                                mv.Sblx = sblx
                                ' Values are high byte times 256 plus low byte; I0 is the same
                                ' form divided by 10.
                                mv.U0 = (bl * Data(7) * 256 + Data(8))
                                mv.I0 = (bl * Data(9) * 256 + Data(10)) / 10
                                mv.Ubb = (bl * Data(15) * 256 + Data(16))
                                mv.Ibb = (bl * Data(17) * 256 + Data(18))
                                ' Data(6) is the version in hundredths, so 105 gives "V1.05".
                                mv.Version = "V" & Data(6) / 100
                            ElseIf LocalData.CommandName = "读取基本参数" Then  '读取基本参数
                                mv.DataType = CommandType.ReadBasicPara
                                ' Each entry below is stored as "value,unit,time" text under its
                                ' own key, all sharing this timestamp.
                                mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                Dim valHsh As New Dictionary(Of String, String)
                                Dim glxs As Double = 1  '功率系数
                                Dim dyxs As Double = 1  '电压系数
                                Dim dlxs As Double = 1  '电流系数
                                Dim strVal As String = ""
                                ' Voltage is in hundredths: bytes &H59 &HD8 give 23000, formatted
                                ' as "230.000".
                                strVal = Format(bl * (bl * Data(3) * 256 + Data(4)) * dyxs / 100, "#0.000")
                                strVal = strVal & ",V," & mv.GatherTime
                                valHsh.Add("相电压", strVal)
                                strVal = Format(bl * (bl * Data(5) * 256 + Data(6)) * dlxs / 1000, "#0.000")
                                strVal = strVal & ",A," & mv.GatherTime
                                valHsh.Add("相电流", strVal)
                                ' Active and reactive power go through LocalData.BM on the byte
                                ' pair, then are divided by 1000 and shown with four decimals.
                                strVal = Format(bl * LocalData.BM(CByte(bl * Data(7)), Data(8)) * glxs / 1000, "#0.0000")
                                strVal = strVal & ",kW," & mv.GatherTime
                                valHsh.Add("有功功率", strVal)
                                strVal = Format(bl * LocalData.BM(CByte(bl * Data(9)), Data(10)) * glxs / 1000, "#0.0000")
                                strVal = strVal & ",kvar," & mv.GatherTime
                                valHsh.Add("无功功率", strVal)
                                strVal = Format(bl * (bl * Data(11) * 256 + Data(12)) * glxs / 1000, "#0.0000")
                                strVal = strVal & ",KVA," & mv.GatherTime
                                valHsh.Add("视在功率", strVal)
                                ' The power-factor entry has an empty unit field, hence the two
                                ' commas.
                                strVal = Format(bl * (bl * LocalData.BM(Data(13), Data(14))) / 1000, "#0.000")
                                strVal = strVal & ",," & mv.GatherTime
                                valHsh.Add("功率因数", strVal)
                                ' Frequency is in hundredths: bytes &H13 &H88 give 5000, formatted
                                ' as "50.00".
                                strVal = Format(bl * (bl * Data(15) * 256 + Data(16)) / 100, "#0.00")
                                strVal = strVal & ",Hz," & mv.GatherTime
                                valHsh.Add("频率", strVal)
                                strVal = Format(bl * (bl * Data(17) * 256 + Data(18)) * dlxs / 100, "#0.000")
                                strVal = strVal & ",A," & mv.GatherTime
                                valHsh.Add("电流2", strVal)
                                mv.ValueHsh = valHsh
                            End If
                            ' Cleared for every 21-byte reply, so each such reply needs
                            ' CommandName set again before it is parsed.
                            LocalData.CommandName = ""
                        ' Seven counters, each four bytes with the most significant byte first,
                        ' divided by 1200; bytes 00 00 04 B0 give 1200, so "1.0000".
                        Case 28   ' 读取电量信息
                            mv.DataType = CommandType.ReadELec
                            mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            Dim ELecvalHsh As New Dictionary(Of String, String)
                            Dim Elec As Double = 0
                            Dim strElec As String = ""
                            ' This uses indices 3 to 6; the counters that follow use 7, 11, 15, 19
                            ' and 23.
                            Elec = ((bl * Data(3)) * (2 ^ 24) + (bl * Data(4)) * (2 ^ 16))
                            Elec = Elec + (bl * Data(5)) * (2 ^ 8) + (bl * Data(6))
                            ' The last counter below is read from indices 31 to 34; indices 27 to
                            ' 30 are not used.
                            Elec = (bl * Elec) / 1200
                            strElec = Format(Elec, "0.0000")
                            ''''''插入电量存储数组
                            DataList.Add(strElec)
                            strElec = strElec & "," & "kWh" & "," & mv.GatherTime
                            ELecvalHsh.Add("正向有功电能", strElec)

                            Elec = ((bl * Data(7)) * (2 ^ 24) + (bl * Data(8)) * (2 ^ 16))
                            Elec = Elec + (bl * Data(9)) * (2 ^ 8) + (bl * Data(10))
                            Elec = (bl * Elec) / 1200
                            strElec = Format(Elec, "0.0000")
                            ''''''插入电量存储数组
                            DataList.Add(strElec)
                            strElec = strElec & "," & "kWh" & "," & mv.GatherTime
                            ELecvalHsh.Add("反向有功电能", strElec)

                            Elec = ((bl * Data(11)) * (2 ^ 24) + (bl * Data(12)) * (2 ^ 16))
                            Elec = Elec + (bl * Data(13)) * (2 ^ 8) + (bl * Data(14))
                            Elec = (bl * Elec) / 1200
                            strElec = Format(Elec, "0.0000")
                            ''''''插入电量存储数组
                            DataList.Add(strElec)
                            strElec = strElec & "," & "kvarh" & "," & mv.GatherTime
                            ELecvalHsh.Add("正向无功电能", strElec)

                            Elec = ((bl * Data(15)) * (2 ^ 24) + (bl * Data(16)) * (2 ^ 16))
                            Elec = Elec + (bl * Data(17)) * (2 ^ 8) + (bl * Data(18))
                            Elec = (bl * Elec) / 1200
                            strElec = Format(Elec, "0.0000")
                            ''''''插入电量存储数组
                            DataList.Add(strElec)
                            strElec = strElec & "," & "kvarh" & "," & mv.GatherTime
                            ELecvalHsh.Add("反向无功电能", strElec)

                            Elec = ((bl * Data(19)) * (2 ^ 24) + (bl * Data(20)) * (2 ^ 16))
                            Elec = Elec + (bl * Data(21)) * (2 ^ 8) + (bl * Data(22))
                            Elec = (bl * Elec) / 1200
                            strElec = Format(Elec, "0.0000")
                            ''''''插入电量存储数组
                            DataList.Add(strElec)
                            strElec = strElec & "," & "kWh" & "," & mv.GatherTime
                            ELecvalHsh.Add("总有功电能", strElec)

                            Elec = ((bl * Data(23)) * (2 ^ 24) + (bl * Data(24)) * (2 ^ 16))
                            Elec = Elec + (bl * Data(25)) * (2 ^ 8) + (bl * Data(26))
                            Elec = (bl * Elec) / 1200
                            strElec = Format(Elec, "0.0000")
                            ''''''插入电量存储数组
                            DataList.Add(strElec)
                            strElec = strElec & "," & "kvarh" & "," & mv.GatherTime
                            ELecvalHsh.Add("总无功电能", strElec)

                            Elec = ((bl * Data(31)) * (2 ^ 24) + (bl * Data(32)) * (2 ^ 16))
                            Elec = Elec + (bl * Data(33)) * (2 ^ 8) + (bl * Data(34))
                            Elec = (bl * Elec) / 1200
                            strElec = Format(Elec, "0.0000")
                            ''''''插入电量存储数组
                            DataList.Add(strElec)
                            strElec = strElec & "," & "kWh" & "," & mv.GatherTime
                            ELecvalHsh.Add("预付费剩余电量", strElec)
                            ' DNArr holds the seven formatted numbers without units, in the same
                            ' order as the keys added to ValueHsh.
                            mv.DNArr = DataList
                            mv.ValueHsh = ELecvalHsh
                        ' The 19-byte reply to ReadAllPara, with values at indices 3 to 16.
                        Case 10 '读取当前所有参数
                            mv.DataType = CommandType.ReadAllPara
                            mv.U0 = (bl * Data(3) * 256 + Data(4))
                            mv.I0 = Val(bl * Data(5) * 256 + Data(6)) / 10
                            mv.Addr = Data(7)
                            Dim str As String = ""
                            ' The last eight characters of LocalData.Bin(Data(8)) are split: the
                            ' first two give the parity index and the last four the baud index.
                            str = Microsoft.VisualBasic.Right(LocalData.Bin(Data(8)), 8)
                            ' "00" to "11" map to ParityIndex 0 to 3; any other text leaves it at
                            ' 0.
                            Dim stri As String = Microsoft.VisualBasic.Left(str, 2)
                            If stri = "00" Then
                                mv.ParityIndex = 0
                            ElseIf stri = "01" Then
                                mv.ParityIndex = 1
                            ElseIf stri = "10" Then
                                mv.ParityIndex = 2
                            ElseIf stri = "11" Then
                                mv.ParityIndex = 3
                            End If
                            ' 0011 to 0111 map back to BtlIndex 0 to 4, reversing SetBtl's +3;
                            ' other patterns leave it at 0.
                            Dim strii As String = Microsoft.VisualBasic.Right(str, 4)
                            If strii = "0011" Then
                                mv.BtlIndex = 0
                            ElseIf strii = "0100" Then
                                mv.BtlIndex = 1
                            ElseIf strii = "0101" Then
                                mv.BtlIndex = 2
                            ElseIf strii = "0110" Then
                                mv.BtlIndex = 3
                            ElseIf strii = "0111" Then
                                mv.BtlIndex = 4
                            End If
                            ' Only 0 and the markers &H55 and &H66 written by SetEnable are
                            ' recognised; any other byte leaves the flag False.
                            If Data(9) = 0 Then
                                mv.Yffsn = False
                            ElseIf Data(9) = &H55 Then
                                mv.Yffsn = True
                            End If
                            If Data(10) = 0 Then
                                mv.Glbhsn = False
                            ElseIf Data(10) = &H66 Then
                                mv.Glbhsn = True
                            End If
                            mv.Ubb = (bl * Data(11) * 256 + Data(12))
                            mv.Ibb = (bl * Data(13) * 256 + Data(14))
                            ' Reverses SetGlbhmxz: bytes 2 and 38 give 550, which is 5.5.
                            mv.Glbhmxz = (bl * Data(15) * 256 + Data(16)) / 100
                        ' The 6 bytes from indices 3 to 8 become 12 hex digits, reversing
                        ' Set645Addr; 00 00 00 12 34 56 gives "000000123456".
                        Case 2  '读取645地址
                            mv.DataType = CommandType.Read645Addr
                            Dim straddr As String = ""
                            For i As Integer = 3 To 8
                                straddr = straddr & Microsoft.VisualBasic.Right("0" & Hex(Data(i)), 2)
                            Next
                            mv.Addr645 = straddr
                        ' Four bytes become eight hex digits, reversing SetMeterAccount.
                        Case 0 '读取总表表号
                            mv.DataType = CommandType.ReadMeterAccount
                            mv.MeterAccount = Microsoft.VisualBasic.Right("00" & Hex(Data(3)), 2) & Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2) & _
                                              Microsoft.VisualBasic.Right("00" & Hex(Data(5)), 2) & Microsoft.VisualBasic.Right("00" & Hex(Data(6)), 2)
                    End Select
                ' Write replies echo the register start in bytes 2 and 3, and that start
                ' identifies which setter was confirmed.
                Case &H10  '写寄存器的命令有很多
                    ' Hex returns uppercase digits, so bytes 00 4E become "004E" and match the
                    ' case below; starts not listed leave DataType at 0.
                    Dim CMDstr As String = Microsoft.VisualBasic.Right("0" & Hex(Data(2)), 2) & Microsoft.VisualBasic.Right("0" & Hex(Data(3)), 2)
                    Select Case CMDstr
                        Case "000C"
                            mv.DataType = CommandType.ClearElec  '清电量
                        Case "001A"
                            mv.DataType = CommandType.Reacharge  '充值
                        Case "0004"
                            mv.DataType = CommandType.SetBtl  '设置波特率
                        Case "0005"
                            mv.DataType = CommandType.SetEnable  '设置使能情况
                        Case "0008"
                            mv.DataType = CommandType.SetGlbhmxz  '设置过流保护电流阀值
                        Case "0009"
                            mv.DataType = CommandType.Set645Addr  '设置645地址
                        Case "004E"
                            mv.DataType = CommandType.SetMeterAccount  '设置表号
                    End Select
            End Select
            ' Branches that do not match still return this object, with DataType 0 and the field
            ' defaults.
            Return mv
        End If
        ' Callers must check for Nothing, which means the frame failed LocalData.JudgeCheck.
        Return Nothing
    End Function
#End Region
#Region "类"
    ''' <summary>
    ''' One object is used both to pass settings into the write builders and to return decoded
    ''' values from DealData; defaults apply to any field a given reply does not fill.
    ''' </summary>
    Public Class ModuleValue
        ''' <summary>
        ''' Set by DealData to the request the reply answers; stays 0 if the reply was not
        ''' recognised.
        ''' </summary>
        Public DataType As CommandType '读取数据的类型
        Public ModBtl As String   '波特率
        ''' <summary>
        ''' Range 0 to 4, which SetBtl sends as 3 to 7 in the low four bits.
        ''' </summary>
        Public BtlIndex As Integer  ' 显示的波特率的 下标
        Public ModSetting As String 'MOD校验方式
        Public Sblx As String  '设备类型
        Public Addr As Integer  '地址
        ''' <summary>
        ''' DealData overwrites these defaults only for the replies that carry these values.
        ''' </summary>
        Public U0 As Integer = 250  '电压250
        Public I0 As Integer = 5  ' 电流
        Public Ubb As Integer = 1  '起始电压
        Public Ibb As Integer = 1  '起动电流
        Public Version As String  '版本
        ''' <summary>
        ''' Keys are the measurement names and values are "value,unit,time" text; DealData replaces
        ''' the whole dictionary instead of adding to it.
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String) '测量参数
        Public GatherTime As String '采集电量时间
        ''' <summary>
        ''' Range 0 to 3, matching the two parity bits DealData decodes from the settings byte.
        ''' </summary>
        Public ParityIndex As Integer   'Mod校验下标
        Public UpdateDataTime As Double '实施刷新数据时间
        Public XxTime As Double '线序变更时间
        Public Yffsydl As String  '预购分数由电量得到
        Public Yffsn As Boolean = False   '预付费模式是否已设置
        Public Glbhsn As Boolean = False  '过流保护是否已设置
        Public Glbhmxz As Double '过流保护阀值
        Public Addr645 As String
        Public MeterAccount As String
        Public IsSwitchOn As Boolean = False       '开关是否打开
        ''' <summary>
        ''' Filled by the energy-reading branch of DealData with the seven counter values in reply
        ''' order.
        ''' </summary>
        Public DNArr As New ArrayList    '电能数组
    End Class
#End Region
End Class
